using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

// The tests drive Windows Forms and answer whatever dialog is open: they run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace SettingsTool.Tests;

/// <summary>
/// Starts the gateway stand-in with its MOTOTRBO example settings before the tests of the
/// "Gateway" collection, and stops it after them. Lines holds what it printed.
/// </summary>
public sealed class GatewayFixture : IDisposable {
    public static readonly string Root = FindRoot();
    public const string Ip = "127.0.0.1";
    public readonly List<string> Lines = new List<string>();
    private readonly Process process;

    public GatewayFixture() {
        process = new Process { StartInfo = new ProcessStartInfo("mono", $"\"{Path.Combine(Root, "stubs/Gateway/bin/Debug/net48/GatewayStandIn.exe")}\" \"{SettingsFile}\"") {
            UseShellExecute = false, RedirectStandardOutput = true } };
        process.OutputDataReceived += (s, e) => { if (e.Data != null) lock (Lines) Lines.Add(e.Data); };
        process.Start();
        process.BeginOutputReadLine();
        // Its first line says that it listens.
        for (int i = 0; i < 300 && Lines.Count == 0 && !process.HasExited; i++) Thread.Sleep(100);
    }

    public static string SettingsFile => Path.Combine(Root, "stubs/Gateway/mototrbo.txt");

    public bool Printed(string text) {
        lock (Lines) return Lines.Any(l => l.IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0);
    }

    public void Dispose() {
        if (!process.HasExited) process.Kill();
        process.WaitForExit();
    }

    private static string FindRoot() {
        string dir = Path.GetDirectoryName(typeof(GatewayFixture).Assembly.Location);
        while (!Directory.Exists(Path.Combine(dir, "stubs"))) dir = Path.GetDirectoryName(dir);
        return dir;
    }
}

[CollectionDefinition("Gateway")]
public class GatewayCollection : ICollectionFixture<GatewayFixture> {
}

/// <summary>Reflection on the forms' private members, and the answering of their dialogs.</summary>
public static class Ui {
    public static T Get<T>(object o, string name) => (T)Field(o.GetType(), name).GetValue(o);

    public static void Set(object o, string name, object value) => Field(o.GetType(), name).SetValue(o, value);

    public static object Call(object o, string name, params object[] args) =>
        o.GetType().GetMethods(BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public)
            .Single(m => m.Name == name && m.GetParameters().Length == args.Length).Invoke(o, args);

    private static IEnumerable<Control> All(Control c) => c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(All(x)));

    private static FieldInfo Field(Type t, string name) =>
        t.GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public) ?? Field(t.BaseType, name);

    /// <summary>
    /// Runs action while a timer answers each dialog it opens: the password prompt gets password,
    /// a file dialog gets fileName, every other dialog is closed. Gives the titles of the dialogs seen.
    /// </summary>
    public static List<string> AnswerDialogs(Action action, string password = null, string fileName = null) {
        List<string> seen = new List<string>();
        System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 200 };
        timer.Tick += (s, e) => {
            foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList()) {
                seen.Add(f.Text);
                if (f is GALRITIX.LoginPasswordForm) {
                    Get<TextBox>(f, "textBox1").Text = password;
                    f.DialogResult = DialogResult.OK;
                } else if (fileName != null && f.GetType().Name == "DialogForm") {
                    All(f).OfType<ComboBox>().First(c => c.DropDownStyle != ComboBoxStyle.DropDownList).Text = fileName;
                    All(f).OfType<Button>().First(b => b.Text == "Open" || b.Text == "Save").PerformClick();
                } else {
                    f.Close();
                }
            }
        };
        timer.Start();
        try {
            action();
        } finally {
            timer.Dispose();
        }
        return seen;
    }
}
