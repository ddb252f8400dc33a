Option Strict On
Option Explicit On

Imports System.IO
Imports Eltelix.PIA.RE7.BBInterfaces

<ComClass("7505B044-4058-47ac-B68C-8F471D962024", "375CD079-E8E7-4d1c-9ABD-CE090EE7251E", "B5C3BAB7-ED84-4c31-923D-8423A3FC9344")> _
Partial Public Class PluginClass
    Implements Eltelix.PIA.RE7.BBInterfaces.IBBPlugIn

    ''' <summary>
    ''' Must match the HTML file deployed under the Plugins folder, or the host has no page to open.
    ''' </summary>
    Private _htmlDocumentName As String = "FundRelationshipExportPage.html"

    Public ReadOnly Property DocumentName() As String Implements Eltelix.PIA.RE7.BBInterfaces.IBBPlugIn.DocumentName
        Get
            ' Resolves against the host process base directory, giving
            ' <base>\Plugins\FundRelationshipExportPage.html.
            Return IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Plugins\" & _htmlDocumentName)
        End Get
    End Property
    Public ReadOnly Property DocumentType() As Eltelix.PIA.RE7.BBInterfaces.REShellDocumentTypes Implements Eltelix.PIA.RE7.BBInterfaces.IBBPlugIn.DocumentType
        Get
            ' Tells the host to open DocumentName as an HTML page.
            Return Eltelix.PIA.RE7.BBInterfaces.REShellDocumentTypes.htmlPage
        End Get
    End Property
    Public ReadOnly Property HeaderCaption() As String Implements Eltelix.PIA.RE7.BBInterfaces.IBBPlugIn.HeaderCaption
        Get
            Return "Fund Relationship Export"
        End Get
    End Property
    Public ReadOnly Property HeaderImage() As String Implements Eltelix.PIA.RE7.BBInterfaces.IBBPlugIn.HeaderImage
        Get
            ' Nothing means no header image is supplied.
            Return Nothing
        End Get
    End Property

    Public Sub OnClosedown() Implements Eltelix.PIA.RE7.BBInterfaces.IBBPlugIn.OnClosedown

    End Sub

    Public Sub OnInit(ByRef oREHost As Eltelix.PIA.RE7.BBInterfaces.IBBShellHost) Implements Eltelix.PIA.RE7.BBInterfaces.IBBPlugIn.OnInit
        ' Only the first OnInit stores the session, and the field is shared by every instance, so
        ' later hosts' contexts are ignored.
        If RESessionContext Is Nothing Then
            RESessionContext = oREHost.SessionContext
        End If

    End Sub
        ' This event is raised after the GUI document is loaded.  Just before
        ' showing a plug-in in the Eltelix application, the component to be
        ' displayed has a reference assigned to it via this OnLoad event
        ' signature.  For example, a Visual Basic (VB) form would receive a
        ' reference to itself.  The plug-in is now considered loaded in to the
        ' application, and the component is usually visible to the user.
    Public Sub onLoad(ByRef oDoc As Object) Implements Eltelix.PIA.RE7.BBInterfaces.IBBPlugIn.onLoad

    End Sub
        ' This event is raised when plug-in is closing.  A plug-in does not unload
        ' when it is no longer needed, instead resources should be reclaimed in
        ' the OnClosedown event.  A plug-in is fully unloaded after this event
        ' occurs.
    Public Sub OnQueryUnload(ByRef bCancel As Boolean, ByVal bShellIsUnloading As Boolean) Implements Eltelix.PIA.RE7.BBInterfaces.IBBPlugIn.OnQueryUnload

    End Sub
        ' This function returns a Plug-in explanation.
    Public Function PluginDescription() As String Implements Eltelix.PIA.RE7.BBInterfaces.IBBPlugIn.PluginDescription
        Return _pluginDescription
    End Function
        ' This function returns a Plug-in name.
    Public Function PluginName() As String Implements Eltelix.PIA.RE7.BBInterfaces.IBBPlugIn.PluginName
        ' Same text as HeaderCaption, so change both together to keep them matching.
        Return "Fund Relationship Export"
    End Function
End Class
