using System;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit.Runners;

/// <summary>
/// The in-process test runner of 002's Tests.exe, as tests/Runner.vb is for the VB parts. Start it
/// as the revision menu started the parts: mono Tests.exe Maths Revision V1.0. It prints
/// "N passed, N failed" and exits non-zero when a test fails or none ran.
/// </summary>
static class Runner {

    static int Main() {
        int passed = 0, failed = 0;
        var finished = new ManualResetEvent(false);
        using (var tests = AssemblyRunner.WithoutAppDomain(Assembly.GetExecutingAssembly().Location)) {
            tests.OnTestPassed = info => Interlocked.Increment(ref passed);
            tests.OnTestFailed = info => {
                Interlocked.Increment(ref failed);
                Console.WriteLine("FAIL {0}: {1}{2}{3}", info.TestDisplayName, info.ExceptionMessage, Environment.NewLine, info.ExceptionStackTrace);
            };
            tests.OnExecutionComplete = info => finished.Set();
            tests.Start(parallel: false);
            finished.WaitOne();
            while (tests.Status != AssemblyRunnerStatus.Idle) {
                Thread.Sleep(50);
            }
        }
        Console.WriteLine("{0} passed, {1} failed", passed, failed);
        return failed == 0 && passed > 0 ? 0 : 1;
    }
}

/// <summary>What a pupil does to a window: show it, click a button, click at a point.</summary>
static class Pupil {

    /// <summary>Shows the form as the menu-started program would and lets it settle.</summary>
    public static T Open<T>(T form) where T : Form {
        form.Show();
        Settle();
        return form;
    }

    public static void Settle() {
        for (int i = 1; i <= 5; i++) {
            Application.DoEvents();
        }
    }

    public static void Click(Button button) {
        button.PerformClick();
        Settle();
    }

    /// <summary>A mouse press at (x, y) on the control, through its protected OnMouseDown.</summary>
    public static void PressAt(Control control, int x, int y) {
        control.GetType().GetMethod("OnMouseDown", BindingFlags.NonPublic | BindingFlags.Instance)
            .Invoke(control, new object[] { new MouseEventArgs(MouseButtons.Left, 1, x, y, 0) });
        Settle();
    }
}
