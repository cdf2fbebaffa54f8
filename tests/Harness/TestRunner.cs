// Test runner shared by the C# test programs: runs every public method named Test* of the
// program's classes, answers message boxes as told, and prints "N passed, N failed".
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

public static class TestRunner
{
    /// <summary>The texts of the message boxes that the runner closed, in order.</summary>
    public static List<string> Shown = new List<string>();
    /// <summary>The answer the runner gives to the next message boxes.</summary>
    public static DialogResult Answer = DialogResult.OK;

    [STAThread]
    public static int Main(string[] args)
    {
        int passed = 0, failed = 0;
        var closer = new Timer { Interval = 200 };
        closer.Tick += (s, e) => CloseMessageBoxes();
        closer.Start();
        foreach (var t in Assembly.GetExecutingAssembly().GetTypes())
            foreach (var m in t.GetMethods(BindingFlags.Public | BindingFlags.Static | BindingFlags.Instance | BindingFlags.DeclaredOnly))
            {
                if (!m.Name.StartsWith("Test") || m.GetParameters().Length > 0) continue;
                if (args.Length > 1 && !m.Name.Contains(args[1])) continue;
                Shown.Clear();
                Answer = DialogResult.OK;
                try
                {
                    m.Invoke(m.IsStatic ? null : Activator.CreateInstance(t), null);
                    passed++;
                    Console.WriteLine("PASS " + t.Name + "." + m.Name);
                }
                catch (TargetInvocationException ex)
                {
                    failed++;
                    Console.WriteLine("FAIL " + t.Name + "." + m.Name + ": " + ex.InnerException);
                }
            }
        Console.WriteLine(passed + " passed, " + failed + " failed");
        return failed;
    }

    /// <summary>Processes window messages until the condition holds or the seconds run out.</summary>
    public static bool WaitFor(Func<bool> condition, double seconds = 10)
    {
        var until = DateTime.Now.AddSeconds(seconds);
        while (!condition())
        {
            if (DateTime.Now > until) return false;
            Application.DoEvents();
            System.Threading.Thread.Sleep(20);
        }
        return true;
    }

    public static void Check(bool condition, string what)
    {
        if (!condition) throw new Exception("check failed: " + what);
    }

    private static void CloseMessageBoxes()
    {
        foreach (var f in Application.OpenForms.Cast<Form>().ToList())
            if (f.GetType().Name == "MessageBoxForm")
            {
                var text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                Shown.Add(f.Text + ": " + (text == null ? "" : (string)text.GetValue(f)));
                f.DialogResult = Answer;
            }
    }
}
