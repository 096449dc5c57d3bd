#!/usr/bin/env bash
# Builds every project and runs every test project's tests under Mono inside Xvfb.
# Exits non-zero when a build or a test fails.
cd "$(dirname "$0")"

# Projects to build besides the test projects (which build what they reference).
PROJECTS=(
  converter/App.vbproj
  stubs/Gateway/GatewayStandIn.csproj
)
# Test projects; each is run from bin/Debug/net48/<project name>.dll beside it.
TESTS=(
  tests/Converter.Tests/Converter.Tests.vbproj
  tests/SettingsTool.Tests/SettingsTool.Tests.csproj
)

RUNNER="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export MONO_IOMAP=all
status=0
passed=0
failed=0
skipped=0

for p in "${PROJECTS[@]}" "${TESTS[@]}"; do
  dotnet build -nologo -v q "$p" || exit 1
done

for p in "${TESTS[@]}"; do
  dll="$(dirname "$p")/bin/Debug/net48/$(basename "${p%.*}").dll"
  out=$(xvfb-run -a mono "$RUNNER" "$dll" -noappdomain 2>&1) || status=1
  echo "$out"
  # The runner's summary line: "Total: N, Errors: E, Failed: F, Skipped: S, ..."
  read -r total errors fails skips < <(echo "$out" | sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' | tail -n 1)
  passed=$((passed + ${total:-0} - ${fails:-0} - ${skips:-0}))
  skipped=$((skipped + ${skips:-0}))
  failed=$((failed + ${errors:-0} + ${fails:-0}))
done

echo "$passed passed, $failed failed, $skipped skipped"
exit $status
