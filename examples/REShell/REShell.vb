' The RE7 shell's part for the FundRelationshipExport plug-in, and no more, on the RE7 stand-in
' (stubs/RE): it makes the stand-in session from the data file named on the command line, starts
' the plug-in, opens the page the plug-in names, creates the control whose class id the page names,
' shows it in a window captioned with the plug-in's header caption, and tells the plug-in of the
' load and of the close.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Eltelix.PIA.RE7.BBInterfaces
Imports Eltelix.PIA.RE7.WELSANOR
Imports FundRelationshipExport

Module REShell

    <STAThread()>
    Sub Main(ByVal args() As String)
        If args.Length <> 1 Then
            Console.Error.WriteLine("usage: REShell.exe <stand-in data file>")
            Environment.Exit(2)
        End If

        Dim host As IBBShellHost = New REStandInShellHost(New REStandInSession(args(0)))
        Dim plugin As IBBPlugIn = New PluginClass()
        plugin.OnInit(host)

        If plugin.DocumentType <> REShellDocumentTypes.htmlPage Then
            Throw New NotSupportedException("The shell opens HTML pages only.")
        End If
        ' The page hosts the control as <object classid="clsid:...">; the class with that COM class id is created.
        Dim page As String = File.ReadAllText(plugin.DocumentName)
        Dim classId As New Guid(Regex.Match(page, "classid\s*=\s*""clsid:([^""]+)""", RegexOptions.IgnoreCase).Groups(1).Value)
        Dim controlType As Type = Array.Find(plugin.GetType().Assembly.GetTypes(), Function(t) t.GUID = classId)
        Dim control As Object = Activator.CreateInstance(controlType)

        Dim window As New Form With {.Text = plugin.HeaderCaption, .ClientSize = CType(control, Control).Size}
        CType(control, Control).Dock = DockStyle.Fill
        window.Controls.Add(CType(control, Control))
        AddHandler window.Shown, Sub() plugin.onLoad(control)
        AddHandler window.FormClosing,
            Sub(sender, e)
                Dim cancel As Boolean = False
                plugin.OnQueryUnload(cancel, True)
                e.Cancel = cancel
            End Sub
        AddHandler window.FormClosed, Sub() plugin.OnClosedown()
        Application.Run(window)
    End Sub

End Module
