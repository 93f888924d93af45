// ErpHost: a stand-in for the suite's main ERP application, which is not in the repository. It
// does the host's part only: starts the framework (stubs/Framework) on the working folder's
// configuration and opens its company, loads a part's assembly, creates the part's class with
// CreateObject by its ProgId, hands it what the ERP hands it and makes one call.
//
//   mono ErpHost.exe [--work <folder>] [--addon <addon.xml>] [--show] [--set <property>=<value>]…
//                    <assembly path> <ProgId> <method> [args…]
//
// --work     the working folder whose Config.xml names the company database (default: current).
// --addon    an add-on document loaded into the add-on through its Loader before the call, as the
//            add-on loader of the ERP does.
// --show     a part that is a control is hosted in the ERP's main window, shown after the call.
// --set      a property of the part, by its path (ActionData.SupplierID=12), set before the call, as
//            the designer's editor fills an action's data and the action engine runs the action with it.
// args       literal values, converted to the parameter's type, or what the ERP hands over:
//            @owner (the ERP's main window), @dataObjects, @designerObjects (the company's data and
//            designer objects), @installedAddons, @progress (the ERP's progress), @null,
//            @resources (the ERP's language resources), @properties (the properties an action is run
//            with, none set), @dataSet:<data object> (the open data set of
//            its header, as a form hands a bound control).
// The result and the values of ref/out parameters are written to the console; then a part that
// can be disposed is disposed.
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

namespace Tordezo.Stubs.ErpHost
{
    static class Program
    {
        static RalleRix.CApplication _application;
        static Form _mainWindow;

        [STAThread]
        static int Main(string[] args)
        {
            string work = Environment.CurrentDirectory;
            string addon = null;
            bool show = false;
            var settings = new List<string>();
            int i = 0;
            for (; i < args.Length && args[i].StartsWith("--"); i++)
            {
                if (args[i] == "--work") work = args[++i];
                else if (args[i] == "--addon") addon = args[++i];
                else if (args[i] == "--show") show = true;
                else if (args[i] == "--set") settings.Add(args[++i]);
            }
            if (args.Length - i < 3)
            {
                Console.Error.WriteLine("ErpHost [--work <folder>] [--addon <addon.xml>] [--show] [--set <property>=<value>]… <assembly path> <ProgId> <method> [args…]");
                return 2;
            }

            _application = new RalleRix.CAppObjectClass().Application;
            if (!_application.InitFramework() || !_application.LoadConfig(work) || !_application.Database.OpenLastDatabase())
            {
                Console.Error.WriteLine("The company of " + Path.Combine(work, "Config.xml") + " could not be opened.");
                return 1;
            }
            Assembly.LoadFrom(args[i]);
            // Mono has no registry of ProgIds: the core's CreateObject finds the loaded class by its ProgId.
            object part = _application.Utils.CreateObject(args[i + 1]);
            if (addon != null)
            {
                MSXML2.IXMLDOMDocument2 document = _application.Utils.CreateXMLDocument(true);
                document.load(Path.GetFullPath(addon));
                object loader = Property(part, "Loader");
                MethodInfo loadFromDocument;
                object[] loadArgs = Bind(loader, "LoadFromDocument", new List<object> { document }, out loadFromDocument);
                loadFromDocument.Invoke(loader, loadArgs);
            }
            if (show && part is Control)
            {
                ((Control)part).Dock = DockStyle.Fill;
                MainWindow.Controls.Add((Control)part);
                // A bound control reports its changes to the form through the events object it is
                // handed; the form writes the record the control changed.
                if (part is VelviDex.IEventSource)
                {
                    VelviDex.CControlEvents events = new VelviDex.CControlEvents();
                    events.ValueChange += SaveRecord;
                    ((VelviDex.IEventSource)part).Events1 = events;
                }
            }

            foreach (string setting in settings)
                Set(part, setting);

            var values = new List<object>();
            for (int k = i + 3; k < args.Length; k++)
                values.Add(Handed(args[k]));
            MethodInfo method;
            object[] callArgs = Bind(part, args[i + 2], values, out method);
            object result = method.Invoke(part, callArgs);

            if (method.ReturnType != typeof(void))
                Console.WriteLine("Result: " + Text(result));
            ParameterInfo[] parameters = method.GetParameters();
            for (int k = 0; k < parameters.Length; k++)
                if (parameters[k].ParameterType.IsByRef)
                    Console.WriteLine(parameters[k].Name + ": " + Text(callArgs[k]));

            if (show && part is Control)
                System.Windows.Forms.Application.Run(MainWindow);
            // The ERP releases the part once it is done with it: a part that can be disposed is.
            if (part is IDisposable)
                ((IDisposable)part).Dispose();
            _application.Database.CloseDatabase();
            return 0;
        }

        /// <summary>
        /// The ERP's main window, made when a call needs it (a display is then needed). It covers the screen, as the
        /// ERP's maximized window does, so that a dialog centred on it is on the screen even when it is not shown.
        /// </summary>
        static Form MainWindow
        {
            get { return _mainWindow ?? (_mainWindow = new Form { Text = _application.Title, Bounds = Screen.PrimaryScreen.WorkingArea, WindowState = FormWindowState.Maximized }); }
        }

        /// <summary>The form writes the current record of the data set the control is bound to.</summary>
        static void SaveRecord(ref object control)
        {
            VelviDex.IDataBound bound = control as VelviDex.IDataBound;
            EvmeVio.IDataSet dataSet = bound == null ? null : bound.DataSource as EvmeVio.IDataSet;
            EvmeVio.IDataValidationError error = null;
            if (dataSet != null)
                dataSet.Save(0, ref error);
        }

        /// <summary>What the ERP hands over for a token, else the literal text.</summary>
        static object Handed(string token)
        {
            switch (token)
            {
                case "@owner": return MainWindow;
                case "@dataObjects": return _application.BusinessObjectUtils.GetDataObjects(null, null);
                case "@designerObjects": return new Tordezo.Stubs.Framework.CDesignerObjectsClass();
                case "@installedAddons": return new PelvaTix.CUtilsClass().GetInstalledAddons(_application.Database.Connection);
                case "@progress": return new ConsoleProgress();
                case "@element":
                    MSXML2.IXMLDOMDocument2 document = _application.Utils.CreateXMLDocument(true);
                    document.loadXML("<Addon/>");
                    return document.documentElement;
                case "@resources": return _application.Languages.GetResources();
                case "@properties": return new LormeVio.CProperties();
                case "@null": return null;
                default:
                    // @dataSet:<data object>: the open data set of a data object's header, as a
                    // form hands its bound controls their section's data set.
                    if (token.StartsWith("@dataSet:"))
                    {
                        EvmeVio.IDataSet dataSet = _application.BusinessObjectUtils.GetDataObject(token.Substring(9)).Sections.Header.DataSet;
                        dataSet.OpenObject(EvmeVio.OpenModeEnum.omDefault);
                        return dataSet;
                    }
                    return token;
            }
        }

        /// <summary>A value as text; an XML node as its XML.</summary>
        static string Text(object value)
        {
            return value is MSXML2.IXMLDOMNode ? ((MSXML2.IXMLDOMNode)value).xml : Convert.ToString(value);
        }

        /// <summary>The value of a property of the part's class or of its interfaces.</summary>
        static object Property(object part, string name)
        {
            var candidates = new List<Type>(part.GetType().GetInterfaces());
            candidates.Insert(0, part.GetType());
            foreach (Type type in candidates)
            {
                PropertyInfo property = type.GetProperty(name);
                if (property != null)
                    return property.GetValue(part, null);
            }
            throw new MissingMemberException(part.GetType().FullName, name);
        }

        /// <summary>
        /// Sets the property at the path from the part to the value, converted to its type; at each
        /// step the property that the class nearest declares (one that shadows its base's hides it).
        /// </summary>
        static void Set(object part, string setting)
        {
            int equals = setting.IndexOf('=');
            object target = part;
            PropertyInfo property = null;
            foreach (string name in setting.Substring(0, equals).Split('.'))
            {
                if (property != null)
                    target = property.GetValue(target, null);
                property = null;
                for (Type type = target.GetType(); property == null && type != null; type = type.BaseType)
                    property = type.GetProperty(name, BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly);
                if (property == null)
                    throw new MissingMemberException(target.GetType().FullName, name);
            }
            string value = setting.Substring(equals + 1);
            property.SetValue(target, property.PropertyType.IsEnum ? Enum.Parse(property.PropertyType, value, true) : Convert.ChangeType(value, property.PropertyType), null);
        }

        /// <summary>
        /// The method of that name (a public one of the class, else one of its interfaces, as a
        /// COM client reaches it) that takes the values, converted to its parameter types; missing
        /// optional parameters take their defaults.
        /// </summary>
        static object[] Bind(object part, string name, List<object> values, out MethodInfo found)
        {
            var candidates = new List<MethodInfo>(part.GetType().GetMethods());
            foreach (Type face in part.GetType().GetInterfaces())
                candidates.AddRange(face.GetMethods());
            foreach (MethodInfo method in candidates)
            {
                ParameterInfo[] parameters = method.GetParameters();
                if (!string.Equals(method.Name, name, StringComparison.OrdinalIgnoreCase) || parameters.Length < values.Count)
                    continue;
                var callArgs = new object[parameters.Length];
                bool fits = true;
                for (int k = 0; k < parameters.Length && fits; k++)
                {
                    Type type = parameters[k].ParameterType.IsByRef ? parameters[k].ParameterType.GetElementType() : parameters[k].ParameterType;
                    if (k >= values.Count)
                    {
                        fits = parameters[k].IsOptional || parameters[k].IsOut;
                        callArgs[k] = parameters[k].IsOptional ? parameters[k].DefaultValue : null;
                        if (callArgs[k] == DBNull.Value || callArgs[k] == Missing.Value)
                            callArgs[k] = type.IsValueType ? Activator.CreateInstance(type) : null;
                    }
                    else if (values[k] == null || type.IsInstanceOfType(values[k]))
                        callArgs[k] = values[k];
                    else if (values[k] is string)
                    {
                        try { callArgs[k] = type.IsEnum ? Enum.Parse(type, (string)values[k], true) : Convert.ChangeType(values[k], type); }
                        catch (Exception) { fits = false; }
                    }
                    else
                        fits = false;
                }
                if (fits)
                {
                    found = method;
                    return callArgs;
                }
            }
            throw new MissingMethodException(part.GetType().FullName, name);
        }
    }

    /// <summary>
    /// The ERP's progress window, written to the console: a synchronous action is run at once.
    /// </summary>
    class ConsoleProgress : LormeVio.IProgress
    {
        string _caption = "", _status = "";
        int _value;

        public string Caption { get { return _caption; } set { _caption = value; Console.WriteLine(value); } }
        public string Status { get { return _status; } set { _status = value; Console.WriteLine(value); } }
        public int Value { get { return _value; } set { _value = value; Console.WriteLine(value + "%"); } }

        public bool Display(ref LormeVio.ISyncAction Action, bool Modal = true)
        {
            LormeVio.IProgress progress = this;
            return Action.Execute(ref progress);
        }

        public void Unload()
        {
        }
    }
}
