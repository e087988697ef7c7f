using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;

namespace PelnoTec.Tests
{
    /// <summary>
    /// A temporary HOME whose user Sys_Config.ini (copied from the bundled default) points at a new
    /// data folder and at a CAD folder holding the files the INI names, so the main window starts
    /// without a complaint. Tests run one at a time (-parallel none), so the process-wide
    /// environment and Config may be changed here.
    /// </summary>
    sealed class TestEnv : IDisposable
    {
        public readonly string Home = Path.Combine(Path.GetTempPath(), "pelnotec-" + Guid.NewGuid().ToString("N"));
        public readonly string DataRoot;
        public readonly string CadDir;
        public static readonly string BinDir = Path.GetDirectoryName(typeof(MainRibbonForm).Assembly.Location);

        public TestEnv()
        {
            // The window's saved size and place back at their defaults: a test that changes
            // them would otherwise move every later window.
            Properties.Settings.Default.Reset();
            Environment.SetEnvironmentVariable("HOME", Home);
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Home, ".config"));
            DataRoot = Path.Combine(Home, "data");
            CadDir = Path.Combine(Home, "cad");
            Directory.CreateDirectory(DataRoot);
            Directory.CreateDirectory(CadDir);
            Directory.CreateDirectory(Path.GetDirectoryName(IniPath));
            File.Copy(Path.Combine(BinDir, "Default", Config.INI_NAME), IniPath);
            Ini.setValueString("Common", "DataRoot", DataRoot);
            Ini.setValueString("RIKCAD21", "AppPath", CadDir);
            File.WriteAllText(Path.Combine(CadDir, Ini.getValueString("RIKCAD21", "ExeFile")), "");
            File.WriteAllText(Path.Combine(CadDir, Ini.getValueString("RIKCAD21", "Template")), "template");
        }

        /// <summary>The user INI, as a real path (Config.INI_USERPATH joins with '\').</summary>
        public string IniPath
        {
            get { return Config.INI_USERPATH.Replace('\\', '/'); }
        }

        public IniFileHandler Ini
        {
            get { return new IniFileHandler(Config.INI_USERPATH); }
        }

        /// <summary>Shows the real main window and lets its Load run.</summary>
        public MainRibbonForm OpenMain()
        {
            MainRibbonForm form = new MainRibbonForm();
            form.Show();
            Application.DoEvents();
            // The input focus a window manager gives a new window: its first control, the tree,
            // then selects its root node, which lists the data folder.
            Xdotool("windowfocus --sync " + form.Handle);
            for (int i = 0; i < 20; i++)
            {
                Application.DoEvents();
                Thread.Sleep(10);
            }
            return form;
        }

        public void Dispose()
        {
            foreach (Form form in new System.Collections.ArrayList(Application.OpenForms))
            {
                form.Dispose();
            }
            try { Directory.Delete(Home, true); } catch (IOException) { }
        }

        /// <summary>The texts of a list's items, in the order of its Items.</summary>
        public static string[] Names(ListView list)
        {
            return list.Items.Cast<ListViewItem>().Select(i => i.Text).ToArray();
        }

        public static T Field<T>(object target, string name)
        {
            return (T)target.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(target);
        }

        /// <summary>Calls a private method, such as an event handler, of a form.</summary>
        public static object Call(object target, string name, params object[] args)
        {
            return target.GetType().GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).Invoke(target, args);
        }

        /// <summary>
        /// Runs call on this thread while a timer acts on each window that opens meanwhile: a
        /// message box has its text noted and its button captioned answer clicked; any other form
        /// (a dialog, or the form of a common dialog) is handed to onForm. After 20 seconds every
        /// such form is closed, so a dialog left open fails the test instead of hanging it.
        /// </summary>
        public static List<string> Drive(Action call, string answer, Action<Form> onForm)
        {
            List<Form> seen = Application.OpenForms.Cast<Form>().ToList();
            List<Form> before = new List<Form>(seen);
            List<string> messages = new List<string>();
            DateTime deadline = DateTime.Now.AddSeconds(20);
            System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 200 };
            timer.Tick += delegate
            {
                foreach (Form form in Application.OpenForms.Cast<Form>().ToArray())
                {
                    if (DateTime.Now > deadline && !before.Contains(form))
                    {
                        form.Close();
                    }
                    else if (!seen.Contains(form) && form.Visible)
                    {
                        seen.Add(form);
                        if (form.GetType().Name == "MessageBoxForm")
                        {
                            // Mono's message box keeps its text in this field.
                            messages.Add((string)form.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(form));
                            form.Controls.OfType<Button>().First(b => b.Text == answer).PerformClick();
                        }
                        else
                        {
                            onForm(form);
                        }
                    }
                }
            };
            timer.Start();
            try
            {
                call();
            }
            finally
            {
                timer.Stop();
                timer.Dispose();
            }
            return messages;
        }

        /// <summary>Sends keys or clicks with xdotool and lets the forms handle them.</summary>
        public static void Xdo(string args)
        {
            Xdotool(args);
            for (int i = 0; i < 20; i++)
            {
                Application.DoEvents();
                Thread.Sleep(10);
            }
        }

        /// <summary>
        /// Runs body with visual styles on, as Program.Main starts the program: only then does
        /// Mono's list show its groups, folders first, so an item's place differs from its index.
        /// Switched off again for the other tests.
        /// </summary>
        public static void WithVisualStyles(Action body)
        {
            Application.EnableVisualStyles();
            try
            {
                body();
            }
            finally
            {
                typeof(Application).GetField("visual_styles_enabled", BindingFlags.Static | BindingFlags.NonPublic).SetValue(null, false);
            }
        }

        [DllImport("libc")]
        static extern int setfsuid(int fsuid);

        [DllImport("libc")]
        static extern int chmod(string path, int mode);

        /// <summary>
        /// Gives path the rights mode (octal digits as text, e.g. "500") and runs body on this
        /// thread with the file rights of an ordinary user: the tests run as root, whom no rights
        /// stop. The rights are given back afterwards.
        /// </summary>
        public static void AsOrdinaryUser(string path, string mode, Action body)
        {
            chmod(path, Convert.ToInt32(mode, 8));
            setfsuid(65534);
            try
            {
                body();
            }
            finally
            {
                setfsuid(0);
                chmod(path, Convert.ToInt32("755", 8));
            }
        }

        static string Xdotool(string args)
        {
            ProcessStartInfo psi = new ProcessStartInfo("xdotool", args);
            psi.UseShellExecute = false;
            psi.RedirectStandardOutput = true;
            using (Process p = Process.Start(psi))
            {
                string text = p.StandardOutput.ReadToEnd();
                p.WaitForExit();
                return text.Trim();
            }
        }
    }
}
