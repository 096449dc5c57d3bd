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
    /// Runs action while a timer answers the dialogs it opens: the password prompt gets password,
    /// a file dialog fileName; any other dialog is closed at once, or, given done, once done(dialog)
    /// says so or after 40 seconds. Gives the types of the dialogs answered or closed.
    /// </summary>
    public static List<string> AnswerDialogs(Action action, string password = null, string fileName = null, Func<Form, bool> done = null) {
        List<string> closed = new List<string>();
        DateTime deadline = DateTime.Now.AddSeconds(40);
        System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 200 };
        timer.Tick += (s, e) => {
            foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList()) {
                if (f is GALRITIX.LoginPasswordForm) {
                    closed.Add(f.GetType().FullName);
                    Get<TextBox>(f, "passwordBox").Text = password;
                    Get<Button>(f, "continueButton").PerformClick();
                } else if (fileName != null && f.GetType().FullName.EndsWith("CommonDialog+DialogForm")) {
                    All(f).OfType<ComboBox>().First(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown).Text = fileName;
                    All(f).OfType<Button>().First(b => b.Text == "Open" || b.Text == "Save").PerformClick();
                } else if (done == null || done(f) || DateTime.Now > deadline) {
                    closed.Add(f.GetType().FullName);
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
        return closed;
    }
}
