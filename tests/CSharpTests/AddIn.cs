using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Xml.Linq;
using Extensibility;
using Microsoft.Office.Core;
using WordStandIn;
using Xunit;

// The tests change the working directory, where the add-ins look for the usage log folder: they run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace CSharpTests
{
    /// <summary>Joins an add-in to a stand-in Word document as the host does, and the checks that every add-in shares.</summary>
    static class AddIn
    {
        public const string LogFolder = @"C:\ProgramData\Microsoft\OFFICE\DATA";
        public const string LogFile = @"C:\ProgramData\Microsoft\OFFICE\DATA\gradeassiststats.txt";

        /// <summary>
        /// Builds the add-in as Word loads it, in a new, empty working directory (holding the log folder when
        /// logged is true), and connects it to document.
        /// </summary>
        public static T Connect<T>(WordDocument document, bool logged = false) where T : IDTExtensibility2, new()
        {
            Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName;
            if (logged)
                Directory.CreateDirectory(LogFolder);
            var connected = new T();
            Array custom = null;
            connected.OnConnection(new WordApplication(document), ext_ConnectMode.ext_cm_Startup, null, ref custom);
            return connected;
        }

        public static WordDocument Paper()
        {
            var document = new WordDocument("paper.docx", "Their are many reasons to study history.");
            document.Select("Their are");
            return document;
        }

        /// <summary>
        /// Every callback the ribbon XML names is a public method of the add-in, and every public callback
        /// (a void method taking an IRibbonControl) is the onAction of exactly one button of its name.
        /// </summary>
        public static void AssertRibbonBindsEveryCallback(IRibbonExtensibility addIn)
        {
            var ribbon = XElement.Parse(addIn.GetCustomUI("Microsoft.Word.Document"));
            var type = addIn.GetType();
            foreach (var named in ribbon.DescendantsAndSelf().Attributes().Where(a => Regex.IsMatch(a.Name.LocalName, "^(on|get|load)[A-Z]")))
                Assert.True(type.GetMethod(named.Value, BindingFlags.Public | BindingFlags.Instance) != null, named.Value);
            var callbacks = type.GetMethods(BindingFlags.Public | BindingFlags.Instance)
                .Where(m => m.ReturnType == typeof(void) && m.GetParameters().Length == 1 && m.GetParameters()[0].ParameterType == typeof(IRibbonControl))
                .Select(m => m.Name).ToList();
            var buttons = ribbon.Descendants().Where(e => e.Attribute("onAction") != null).ToList();
            Assert.Equal(callbacks.Count, buttons.Count);
            foreach (var name in callbacks)
                Assert.Single(buttons, b => b.Attribute("id").Value == name && b.Attribute("onAction").Value == name);
        }

        /// <summary>The one comment on "Their are" holds text.</summary>
        public static void AssertCommented(WordDocument document, string text)
        {
            var comment = Assert.Single(document.Comments);
            Assert.Equal("Their are", document.AnchorText(comment));
            Assert.Equal(text, comment.Text);
            Assert.Equal("Their are many reasons to study history.", document.Text);
        }

        /// <summary>The grammar remark replaced "Their are" in the body, and no comment was added.</summary>
        public static void AssertRemarkTypedIntoBody(WordDocument document)
        {
            Assert.Empty(document.Comments);
            Assert.StartsWith("Improper use of punctuation, grammar, and spelling throughout this paper", document.Text);
            Assert.EndsWith(". many reasons to study history.", document.Text);
        }

        /// <summary>The usage file holds one line per click, as "Name MM.dd.yyyy HH:mm:ss  paper.docx".</summary>
        public static void AssertLogged(params string[] names)
        {
            var lines = File.ReadAllLines(LogFile);
            Assert.Equal(names.Length, lines.Length);
            for (int i = 0; i < names.Length; i++)
                Assert.Matches("^" + names[i] + @" \d\d\.\d\d\.\d{4} \d\d:\d\d:\d\d  paper\.docx$", lines[i]);
        }
    }
}
