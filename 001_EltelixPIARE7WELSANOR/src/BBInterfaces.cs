using System.Runtime.InteropServices;
using Eltelix.PIA.RE7.WELSANOR;

namespace Eltelix.PIA.RE7.BBInterfaces
{
    /// <summary>
    /// What the shell calls on a plug-in: its names, the page it opens, and the start, load and
    /// close notifications. The session is one type with the WELSANOR name.
    /// </summary>
    [ComImport, Guid("073AF91D-7B5B-4043-92CB-5D4933B47587"), TypeLibType((short)4288)]
    public interface IBBPlugIn
    {
        string DocumentName { get; }
        REShellDocumentTypes DocumentType { get; }
        string HeaderCaption { get; }
        string HeaderImage { get; }
        void OnClosedown();
        void OnInit([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBShellHost oREHost);
        void onLoad([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object oDoc);
        void OnQueryUnload([In, Out] ref bool bCancel, [In] bool bShellIsUnloading);
        [return: MarshalAs(UnmanagedType.BStr)]
        string PluginDescription();
        [return: MarshalAs(UnmanagedType.BStr)]
        string PluginName();
    }

    /// <summary>
    /// The shell as a plug-in sees it: the session it runs in.
    /// </summary>
    [ComImport, Guid("3C73738D-ABCD-43CD-93E4-C9C96D9E1E99"), TypeLibType((short)4288)]
    public interface IBBShellHost
    {
        IBBSessionContext SessionContext { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    /// <summary>
    /// How the shell opens a plug-in's DocumentName.
    /// </summary>
    public enum REShellDocumentTypes
    {
        htmlPage = 1
    }
}
