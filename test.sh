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

for p in "${PROJECTS[@]}" "${TESTS[@]}"; do
  dotnet build -nologo -v q "$p" || exit 1
done

for p in "${TESTS[@]}"; do
  dll="$(dirname "$p")/bin/Debug/net48/$(basename "${p%.*}").dll"
  xvfb-run -a mono "$RUNNER" "$dll" -noappdomain || status=1
done

exit $status
