// Stand-in for Word: the host's part and no more. It loads one add-in assembly, connects its Connect class
// as Word does, builds the ribbon from the add-in's ribbon XML, calling the add-in's callbacks by the names
// the XML gives, and takes typed commands on an in-memory document.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Xml.Linq;
using Extensibility;
using Microsoft.Office.Core;
using WordStandIn;

namespace WordHost
{
    class RibbonControl : IRibbonControl
    {
        public RibbonControl(XElement element)
        {
            Element = element;
        }

        public XElement Element { get; }
        public string Id => (string)Element.Attribute("id");
        public string Tag => (string)Element.Attribute("tag");
    }

    class Program : IRibbonUI
    {
        // Word takes as ribbon controls only the elements in the customUI namespace.
        static readonly XNamespace CustomUI = "http://schemas.microsoft.com/office/2006/01/customui";

        const string Help =
            "commands:\n" +
            "  ribbon          list the ribbon's controls, each with its enabled state\n" +
            "  select WORDS    select the first place where WORDS stand in the document\n" +
            "  click ID        click the control with that id\n" +
            "  show            print the document with its comments\n" +
            "  quit            shut the add-in down and leave";

        readonly object addIn;
        readonly WordDocument document;
        XElement customUI;
        // The content of each dynamic menu, by its id, kept until the add-in invalidates the ribbon.
        readonly Dictionary<string, XElement> menus = new Dictionary<string, XElement>();

        Program(object addIn, WordDocument document)
        {
            this.addIn = addIn;
            this.document = document;
        }

        static int Main(string[] args)
        {
            if (args.Length != 2)
            {
                Console.Error.WriteLine("usage: mono WordHost.exe ADD-IN.dll DOCUMENT.txt\n" + Help);
                return 2;
            }
            // Word finds an add-in through its registration, but this stub takes the first type in
            // the assembly that implements both IDTExtensibility2 and IRibbonExtensibility.
            var type = Assembly.LoadFrom(args[0]).GetTypes()
                .First(t => typeof(IDTExtensibility2).IsAssignableFrom(t) && typeof(IRibbonExtensibility).IsAssignableFrom(t));
            var document = new WordDocument(Path.GetFileName(args[1]), File.ReadAllText(args[1]));
            var host = new Program(Activator.CreateInstance(type), document);
            host.Start();
            Console.WriteLine(Help);
            string line;
            while ((line = Console.ReadLine()) != null && host.Run(line.Trim()))
            {
            }
            host.Quit();
            return 0;
        }

        void Start()
        {
            var connect = (IDTExtensibility2)addIn;
            Array custom = new object[0];
            Try("OnConnection", () => connect.OnConnection(new WordApplication(document), ext_ConnectMode.ext_cm_Startup, null, ref custom));
            Try("OnStartupComplete", () => connect.OnStartupComplete(ref custom));
            Try("GetCustomUI", () => customUI = XElement.Parse(((IRibbonExtensibility)addIn).GetCustomUI("Microsoft.Word.Document")));
            if (customUI != null && customUI.Attribute("onLoad") != null)
                Try("onLoad", () => Call((string)customUI.Attribute("onLoad"), this));
        }

        void Quit()
        {
            var connect = (IDTExtensibility2)addIn;
            Array custom = new object[0];
            Try("OnBeginShutdown", () => connect.OnBeginShutdown(ref custom));
            Try("OnDisconnection", () => connect.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, ref custom));
        }

        bool Run(string line)
        {
            string command = line.Split(' ')[0], argument = line.Substring(command.Length).Trim();
            switch (command)
            {
                case "":
                    break;
                case "ribbon":
                    if (customUI != null)
                        Try("ribbon", () => List(customUI, ""));
                    break;
                case "select":
                    Console.WriteLine(document.Select(argument) ? "selected: " + argument : "not in the document: " + argument);
                    break;
                case "click":
                    if (customUI != null)
                        Try(argument, () => Click(argument));
                    break;
                case "show":
                    Show();
                    break;
                case "quit":
                    return false;
                default:
                    Console.WriteLine(Help);
                    break;
            }
            return true;
        }

        void List(XElement parent, string indent)
        {
            foreach (var element in parent.Elements().Where(e => e.Name.Namespace == CustomUI))
            {
                if (element.Attribute("id") == null)
                {
                    List(element, indent);
                    continue;
                }
                var control = new RibbonControl(element);
                if (!Visible(control))
                    continue;
                string image = Image(element);
                Console.WriteLine(indent + element.Name.LocalName + " " + control.Id + " \"" + Label(control) + "\"" +
                    (element.Name.LocalName == "tab" || element.Name.LocalName == "group" ? "" : Enabled(control) ? " enabled" : " disabled") +
                    (image != null ? " " + image : ""));
                List(Content(element) ?? element, indent + "  ");
            }
        }

        void Click(string id)
        {
            // Opens the visible dynamic menus, so that their buttons can be clicked too.
            foreach (var menu in Controls(customUI).Where(e => e.Attribute("getContent") != null).ToList())
                if (Visible(new RibbonControl(menu)))
                    Content(menu);
            var element = Controls(customUI).Concat(menus.Values.SelectMany(Controls))
                .FirstOrDefault(e => (string)e.Attribute("id") == id && e.Attribute("onAction") != null);
            var control = element == null ? null : new RibbonControl(element);
            if (control == null || !Visible(control))
                Console.WriteLine("no such button: " + id);
            else if (!Enabled(control))
                Console.WriteLine(id + " is disabled");
            else
                Call((string)element.Attribute("onAction"), control);
        }

        static IEnumerable<XElement> Controls(XElement root) => root.Descendants().Where(e => e.Name.Namespace == CustomUI);

        void Show()
        {
            Console.WriteLine("--- " + document.Name + " ---");
            Console.WriteLine(document.Text);
            foreach (var comment in document.Comments.OrderBy(c => c.Start))
                Console.WriteLine("[comment on \"" + document.AnchorText(comment) + "\"] " + comment.Text);
        }

        public void Invalidate()
        {
            // The stub asks getLabel, getEnabled and getVisible again on every listing or click,
            // whereas Word keeps their answers until the add-in invalidates the ribbon, so here
            // invalidating only drops the cached dynamic menu content.
            menus.Clear();
        }

        // A dynamic menu's content, asked of the add-in once and kept until the ribbon is invalidated.
        XElement Content(XElement element)
        {
            var getContent = element.Attribute("getContent");
            if (getContent == null)
                return null;
            string id = (string)element.Attribute("id");
            if (!menus.ContainsKey(id))
            {
                menus[id] = XElement.Parse((string)Call((string)getContent, new RibbonControl(element)));
                menus[id].AddAnnotation(element);
            }
            return menus[id];
        }

        // A control is enabled unless it, or a menu holding it, says otherwise.
        bool Enabled(RibbonControl control)
        {
            // The content of a dynamic menu has no parent in the XML: it holds its menu as an annotation.
            for (var element = control.Element; element != null; element = element.Parent ?? element.Annotation<XElement>())
            {
                if ((string)element.Attribute("enabled") == "false")
                    return false;
                var getEnabled = element.Attribute("getEnabled");
                if (getEnabled != null && !(bool)Call((string)getEnabled, new RibbonControl(element)))
                    return false;
            }
            return true;
        }

        /// <summary>
        /// Only the control's own visible or getVisible is checked, so Click can reach a button
        /// whose tab or group is hidden, although Word shows no control inside a hidden container.
        /// </summary>
        bool Visible(RibbonControl control)
        {
            var getVisible = control.Element.Attribute("getVisible");
            return getVisible != null ? (bool)Call((string)getVisible, control) : (string)control.Element.Attribute("visible") != "false";
        }

        string Label(RibbonControl control)
        {
            var getLabel = control.Element.Attribute("getLabel");
            return getLabel != null ? (string)Call((string)getLabel, control) : (string)control.Element.Attribute("label");
        }

        string Image(XElement element)
        {
            var image = element.Attribute("image");
            var loadImage = customUI.Attribute("loadImage");
            if (image == null || loadImage == null)
                return null;
            // This cast accepts only a System.Drawing.Image, while Word's loadImage callback may
            // also return an IPictureDisp.
            var bitmap = (System.Drawing.Image)Call((string)loadImage, (string)image);
            return "(image " + image.Value + " " + bitmap.Width + "x" + bitmap.Height + ")";
        }

        // Calls the add-in's public method of that name, as Word does with the callbacks the ribbon XML names.
        object Call(string name, object argument)
        {
            var method = addIn.GetType().GetMethod(name, BindingFlags.Public | BindingFlags.Instance);
            if (method == null)
                throw new MissingMethodException(addIn.GetType().FullName, name);
            try
            {
                // Every callback gets a single argument here, but Word passes more to some, such
                // as a toggle button's onAction, which also receives the pressed state, so those
                // callbacks would fail to invoke.
                return method.Invoke(addIn, new[] { argument });
            }
            catch (TargetInvocationException e)
            {
                throw e.InnerException;
            }
        }

        static void Try(string what, Action action)
        {
            try
            {
                action();
            }
            catch (Exception e)
            {
                Console.WriteLine(what + " failed: " + e.GetType().Name + ": " + e.Message);
            }
        }
    }
}
