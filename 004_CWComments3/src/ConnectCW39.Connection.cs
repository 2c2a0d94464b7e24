using System;
using System.IO;
using System.Reflection;
using Extensibility;
using Word = Microsoft.Office.Interop.Word;

namespace CWComments3
{
    public partial class ConnectCW39
    {
        Word.Application applicationObject;
        // One usage line a click, grown by the handlers: its length is TotalCounts, the index of the next slot.
        string[] CountsArray = new string[0];
        int TotalCounts = 0;
        string FILE_NAME = @"C:\ProgramData\Microsoft\OFFICE\DATA\gradeassiststats.txt";
        // Checked once, when the class is built: a folder made later turns logging on only at the next load.
        bool CountsValid = Directory.Exists(@"C:\ProgramData\Microsoft\OFFICE\DATA");

        public void OnConnection(object application, ext_ConnectMode connectMode, object addInInst, ref Array custom)
        {
            applicationObject = (Word.Application)application;
        }

        public void OnDisconnection(ext_DisconnectMode RemoveMode, ref Array custom)
        {
        }

        public void OnAddInsUpdate(ref Array custom)
        {
        }

        public void OnStartupComplete(ref Array custom)
        {
        }

        public void OnBeginShutdown(ref Array custom)
        {
        }

        public string GetCustomUI(string RibbonID)
        {
            using (var reader = new StreamReader(Assembly.GetExecutingAssembly().GetManifestResourceStream("CWComments3.Ribbon.xml")))
                return reader.ReadToEnd();
        }
    }
}
