// The ERP's part for the tests of the parts it loads (009, 020, 005, 026): the SQL Server stand-in
// on a free port of 127.0.0.1 with a new database, a working folder whose configuration (the one
// 017 ships) names it, and the framework started and the company opened on it, as ErpHost does.
// Dialogs the parts show modally are driven by steps run when the form they wait for is shown.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;

namespace Tordezo.Tests
{
    public sealed class ErpFixture : IDisposable
    {
        readonly Process _server;
        readonly string _dbFile = Path.Combine(Path.GetTempPath(), "Tordezo-" + Guid.NewGuid().ToString("N") + ".db");
        public readonly string WorkFolder = Path.Combine(Path.GetTempPath(), "Tordezo-" + Guid.NewGuid().ToString("N"));
        public readonly RalleRix.CApplication Application;

        public ErpFixture()
        {
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SqlServer.exe");
            _server = Process.Start(new ProcessStartInfo("mono", "\"" + exe + "\" " + port + " \"" + _dbFile + "\"") { UseShellExecute = false });
            for (int i = 0; i < 100; i++)
            {
                try { using (new TcpClient("127.0.0.1", port)) break; }
                catch (SocketException) { Thread.Sleep(100); }
            }
            Directory.CreateDirectory(WorkFolder);
            string config = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Work", "Config.xml"));
            File.WriteAllText(Path.Combine(WorkFolder, "Config.xml"), config.Replace("127.0.0.1,14330", "127.0.0.1," + port));

            Application = new RalleRix.CAppObjectClass().Application;
            Application.InitFramework();
            Application.LoadConfig(WorkFolder);
            if (!Application.Database.OpenLastDatabase())
                throw new InvalidOperationException("The test company could not be opened.");
        }

        public void Dispose()
        {
            Application.Database.CloseDatabase();
            _server.Kill();
            _server.WaitForExit();
            File.Delete(_dbFile);
            Directory.Delete(WorkFolder, true);
        }
    }

    /// <summary>
    /// Runs each step once the form of its type is the active modal dialog (looked for ten times a
    /// second), in order; after a step that throws, every dialog is taken down and the error is
    /// rethrown by Dispose.
    /// </summary>
    public sealed class DialogDriver : IDisposable
    {
        readonly Queue<KeyValuePair<Type, Action<Form>>> _steps = new Queue<KeyValuePair<Type, Action<Form>>>();
        Exception _error;
        Form _seen;

        readonly System.Windows.Forms.Timer _timer = new System.Windows.Forms.Timer { Interval = 100 };

        public DialogDriver()
        {
            _timer.Tick += OnTick;
            _timer.Start();
        }

        public DialogDriver On<T>(Action<T> step) where T : Form
        {
            _steps.Enqueue(new KeyValuePair<Type, Action<Form>>(typeof(T), form => step((T)form)));
            return this;
        }

        /// <summary>A step for a dialog of the framework known by its class name (file and message boxes).</summary>
        public DialogDriver On(string formTypeName, Action<Form> step)
        {
            Type type = null;
            foreach (Type candidate in typeof(Form).Assembly.GetTypes())
                if (candidate.Name == formTypeName)
                    type = candidate;
            _steps.Enqueue(new KeyValuePair<Type, Action<Form>>(type, step));
            return this;
        }

        void OnTick(object sender, EventArgs e)
        {
            Form active = null;
            foreach (Form form in System.Windows.Forms.Application.OpenForms)
                if (form.Visible && form.Modal)
                    active = form;
            // After a failed step every dialog is taken down, whatever it asks on closing.
            if (_error != null && active != null)
                active.Dispose();
            if (_steps.Count == 0)
                return;
            if (active == null || !_steps.Peek().Key.IsInstanceOfType(active))
                return;
            // A form is acted on from the tick after the one it was first seen in, once it has
            // been shown.
            if (active != _seen)
            {
                _seen = active;
                return;
            }
            _seen = null;
            var step = _steps.Dequeue().Value;
            // Run from the form's message queue, not inside the tick: a step that opens another
            // dialog would otherwise stop the timer until that dialog closes.
            active.BeginInvoke((MethodInvoker)delegate { Run(step, active); });
        }

        void Run(Action<Form> step, Form form)
        {
            try
            {
                step(form);
            }
            catch (Exception ex)
            {
                _error = ex;
                _steps.Clear();
            }
        }

        public void Dispose()
        {
            _timer.Stop();
            _timer.Dispose();
            if (_error != null)
                throw new Exception("A dialog step failed", _error);
            if (_steps.Count > 0)
                throw new Exception(_steps.Count + " dialog step(s) never ran; next for " + _steps.Peek().Key.Name);
        }

        /// <summary>A private field (control) of the form, declared by its class or a base class.</summary>
        public static T Field<T>(object form, string name)
        {
            for (Type type = form.GetType(); ; type = type.BaseType)
            {
                FieldInfo field = type.GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public);
                if (field != null)
                    return (T)field.GetValue(form);
            }
        }

        /// <summary>Calls a private handler of the form, as the click of its control does.</summary>
        public static object Call(object form, string name, params object[] args)
        {
            return form.GetType().GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).Invoke(form, args);
        }
    }
}
