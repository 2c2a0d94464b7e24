// Stand-in for Word: the Office ribbon types (Microsoft.Office.Core) and the add-in connection
// interface (Extensibility) that the add-ins implement and that the host hands them.
using System;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Core
{
    [ComImport, Guid("79333e88-6c0c-4d4f-b94b-e3b77ee0b533")]
    public interface IRibbonExtensibility
    {
        string GetCustomUI(string RibbonID);
    }

    [ComImport, Guid("ed2ca6a7-bb9c-4b91-a0df-ea983aa996dc")]
    public interface IRibbonControl
    {
        string Id { get; }
        string Tag { get; }
    }

    [ComImport, Guid("37388044-d806-4bd4-8ef9-a04e650dfe9e")]
    public interface IRibbonUI
    {
        void Invalidate();
    }

    /// <summary>
    /// Empty here, unlike Office, where MsoTriState has values such as msoTrue and msoFalse.
    /// </summary>
    public enum MsoTriState
    {
    }
}

namespace Extensibility
{
    public enum ext_ConnectMode
    {
        ext_cm_Startup = 1,
    }

    public enum ext_DisconnectMode
    {
        ext_dm_HostShutdown = 0,
    }

    [ComImport, Guid("d0a9e4ba-1ede-4366-858b-3d2c17b104c5")]
    public interface IDTExtensibility2
    {
        void OnConnection(object Application, ext_ConnectMode ConnectMode, object AddInInst, ref Array custom);
        void OnDisconnection(ext_DisconnectMode RemoveMode, ref Array custom);
        void OnAddInsUpdate(ref Array custom);
        void OnStartupComplete(ref Array custom);
        void OnBeginShutdown(ref Array custom);
    }
}
