Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Eltelix.PIA.RE7.BBInterfaces
Imports Eltelix.PIA.RE7.WELSANOR
Imports FundRelationshipExport
Imports Xunit

''' <summary>
''' Each test starts the plug-in as examples/REShell does, on the RE7 stand-in's sample data, and
''' works its control through its buttons. The modal windows it opens (MsgBox, the search screen,
''' the folder browser, the constituent form) are answered from a timer, which reads their text.
''' </summary>
Public Class PluginTests
    Implements IDisposable

    ''' <summary>
    ''' Resolved against the test assembly's base directory, not the working directory.
    ''' </summary>
    Private Shared ReadOnly DataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleData.json")
    ''' <summary>
    ''' Shared, so every test in the class runs on one host and one session; the start-up test
    ''' checks that a later OnInit keeps the session stored by the first.
    ''' </summary>
    Private Shared ReadOnly Host As IBBShellHost = New REStandInShellHost(New REStandInSession(DataFile))
    Private ReadOnly Plugin As IBBPlugIn = New PluginClass()
    Private ReadOnly Window As New Form
    Private ReadOnly Ctl As Control
    ''' <summary>
    ''' A uniquely named folder per instance; xUnit makes a new instance for each test, so export
    ''' files never carry over between tests.
    ''' </summary>
    Private ReadOnly ExportDir As String = Path.Combine(Path.GetTempPath(), "fre-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Plugin.OnInit(Host)
        ' The page names the control by COM class id; this hex-and-dash match takes the first
        ' clsid anywhere in the page, looser than REShell's attribute match.
        Dim classId As New Guid(Regex.Match(File.ReadAllText(Plugin.DocumentName), "clsid:([0-9A-Fa-f-]+)").Groups(1).Value)
        Ctl = Activator.CreateInstance(Array.Find(GetType(PluginClass).Assembly.GetTypes(), Function(t) t.GUID = classId))
        Window.Text = Plugin.HeaderCaption
        Window.Size = New Drawing.Size(900, 800)
        Window.Controls.Add(Ctl)
        ' The window is shown before onLoad, as in the shell where onLoad runs on Shown, so the
        ' control's handles exist when the plug-in fills it.
        Window.Show()
        Plugin.onLoad(Ctl)
        Directory.CreateDirectory(ExportDir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim cancel As Boolean = False
        ' Teardown follows the shell's order, query-unload then close-down; any cancel the plug-in
        ' sets is not acted on.
        Plugin.OnQueryUnload(cancel, True)
        Plugin.OnClosedown()
        Window.Dispose()
        Directory.Delete(ExportDir, True)
    End Sub

    ''' <summary>
    ''' Finds a control by Name at any depth under the plug-in control; a missing name leaves Find's
    ''' array empty so the (0) index throws, and a wrong T throws on the cast.
    ''' </summary>
    Private Function C(Of T As Control)(name As String) As T
        Return CType(Ctl.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Depth first, each parent before its children, so FirstOrDefault over it picks the first
    ''' match in that order.
    ''' </summary>
    Private Shared Iterator Function All(parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandChild In All(child)
                Yield grandChild
            Next
        Next
    End Function

    ''' <summary>
    ''' Runs the action. Each window it opens is handed to respond, then its OK or Open button is
    ''' clicked (or it is closed). Returns the windows' texts (a message box's message), "|" between.
    ''' </summary>
    Private Function Modal(action As Action, Optional respond As Action(Of Form) = Nothing) As String
        Dim seen As New List(Of String)
        ' Forms already open, including the test window, start as known and are never answered.
        Dim known = Application.OpenForms.Cast(Of Form)().ToList()
        ' A Windows Forms timer ticks through the UI thread's message loop, so it keeps ticking
        ' inside the modal loop that MsgBox or ShowDialog runs while action is blocked; disposing
        ' it after action returns stops the answering.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' Only visible, unseen forms are handled; ToList copies first because closing
                    ' a form removes it from OpenForms mid-loop.
                    For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso Not known.Contains(x)).ToList()
                        known.Add(f)
                        ' A form whose type has a private msgbox_text field is reported by that
                        ' field's value; any other form by its caption, e.g. "Search for a query".
                        Dim message = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        seen.Add(If(message Is Nothing, f.Text, CStr(message.GetValue(f))))
                        respond?.Invoke(f)
                        ' The first OK or Open button is clicked after respond has set the window
                        ' up; a window with neither is closed instead.
                        Dim ok = All(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "OK" OrElse b.Text = "Open")
                        If ok Is Nothing Then f.Close() Else ok.PerformClick()
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        ' An empty string means no window appeared, which the tests read as a run without
        ' complaint.
        Return String.Join("|", seen)
    End Function

    ''' <summary>Fills the query box, checks the fields, picks the address, phone and alternate phone types, and runs.</summary>
    Private Function Process(query As String, fields As String, Optional types As String = "--Select--,--Select--,--Select--", Optional orig As Boolean = False) As String
        C(Of TextBox)("tbxFundQuery").Text = query
        Dim clb = C(Of CheckedListBox)("clbFields")
        For Each field In fields.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
            ' A name not in the list gives IndexOf -1 and SetItemChecked throws. Checks are only
            ' ever added, so fields checked by an earlier call in the same test stay checked.
            clb.SetItemChecked(clb.Items.IndexOf(field), True)
        Next
        ' types holds three comma-separated entries in this order: address, phone, alternate
        ' phone, e.g. "Business,Home,Mobile".
        Dim combos = {"cbxAddressTypes", "cbxPhoneTypes", "cbxAltPhoneTypes"}
        For i = 0 To 2
            C(Of ComboBox)(combos(i)).SelectedItem = types.Split(","c)(i)
        Next
        C(Of CheckBox)("cbxIncludeOrigQuery").Checked = orig
        ' AddressOf binds PerformClick to the button found now; the result lists every window the
        ' run opened.
        Return Modal(AddressOf C(Of Button)("btnProcess").PerformClick)
    End Function

    Private Function ProcessDonors() As String
        ' Business addresses as Secondary, home phones and mobile alternates, with the query's own
        ' columns kept.
        Return Process("Fund Donors 2023", "LastName,SecondaryAddress,Phone,AltPhone", "Business,Home,Mobile", True)
    End Function

    ''' <summary>The grid's headings, then each row, cells joined by "|".</summary>
    Private Function Grid() As String()
        Dim dgv = C(Of DataGridView)("dgvData")
        Dim lines = {String.Join("|", dgv.Columns.Cast(Of DataGridViewColumn)().Select(Function(col) col.Name))}
        ' The placeholder new-entry row is skipped, and Convert.ToString turns Nothing cells into
        ' empty strings.
        Return lines.Concat(dgv.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).
            Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(cell) Convert.ToString(cell.Value))))).ToArray()
    End Function

    Private Function Export(Optional tab As Boolean = False, Optional headings As Boolean = False) As String
        ' Both buttons are set, so the format does not depend on what an earlier export left
        ' selected.
        C(Of RadioButton)("rdoTab").Checked = tab
        C(Of RadioButton)("rdoCommaDel").Checked = Not tab
        C(Of CheckBox)("cbxColumnHeadings").Checked = headings
        Return Modal(AddressOf C(Of Button)("btnExport").PerformClick)
    End Function

    <Fact>
    Public Sub ShellStartKeepsTheFirstSessionAndThePageCreatesTheControl()
        Assert.Equal("Fund Relationship Export", Plugin.PluginName())
        Assert.Equal(Plugin.PluginName(), Plugin.HeaderCaption)
        Assert.NotEmpty(Plugin.PluginDescription())
        Assert.Equal(REShellDocumentTypes.htmlPage, Plugin.DocumentType)
        Assert.IsType(Of PluginControl)(Ctl)
        ' modUtility.RESessionContext is a shared field, read by reflection before the second
        ' OnInit and compared after it.
        Dim session = GetType(PluginClass).Assembly.GetType("FundRelationshipExport.modUtility").GetField("RESessionContext")
        Plugin.OnInit(New REStandInShellHost(New REStandInSession(DataFile)))
        Assert.Same(Host.SessionContext, session.GetValue(Nothing))
    End Sub

    <Fact>
    Public Sub LoadListsTheFieldsAndEveryAddressAndPhoneType()
        Dim fields = C(Of CheckedListBox)("clbFields").Items.Cast(Of String)().ToList()
        ' 35 is CDataItems' property count, listed in declaration order.
        Assert.Equal(35, fields.Count)
        Assert.Equal("REId", fields.First())
        Assert.Equal("AltPhoneType", fields.Last())
        Assert.Equal({"--Select--", "Business", "Former Address", "Home", "Seasonal"}, C(Of ComboBox)("cbxAddressTypes").Items.Cast(Of String)())
        Assert.Equal({"--Select--", "Business", "Fax", "Home", "Mobile"}, C(Of ComboBox)("cbxPhoneTypes").Items.Cast(Of String)())
        Assert.Equal({"--Select--", "Business", "Fax", "Home", "Mobile"}, C(Of ComboBox)("cbxAltPhoneTypes").Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub QuerySearchFillsTheQueryAndItsIdColumn()
        ' The search screen's first list box gets Organizations selected before its OK or Open
        ' button is clicked.
        Dim shown = Modal(AddressOf C(Of Button)("btnQuerySearch").PerformClick,
                          Sub(f) All(f).OfType(Of ListBox)().First().SelectedItem = "Organizations")
        Assert.Equal("Search for a query", shown)
        Assert.Equal("Organizations", C(Of TextBox)("tbxFundQuery").Text)
        ' Choosing a query also records, in a private field, the column that holds its ids.
        Assert.Equal("Specific Record", GetType(PluginControl).GetField("QueryColumnName", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Ctl))
    End Sub

    <Fact>
    Public Sub ProcessVerifiesTheTypedQueryAndShowsFieldsAddressPhonesAndQueryColumns()
        ' Query columns follow the checked fields; the row for id 999 carries only query values,
        ' its field cells empty.
        Assert.Equal("", ProcessDonors())
        Assert.Equal({"LastName|SecondaryAddress|Phone|AltPhone|Fund Description|Individual Specific Record|Gift Amount",
                      "Archer|400 Market Plaza, Suite 5|217-555-0101|217-555-0191|Annual Fund|101|250.00",
                      "Baker||303-555-0177||Annual Fund|102|75.00",
                      "Delta Foundation|1 Foundation Square|||Building Fund|104|5000.00",
                      "||||Building Fund|999|20.00"}, Grid())
        ' A name typed after a run is verified again: a constituent query reads its own id column.
        Assert.Equal("", Process("Major Prospects", "", "Business,Home,Mobile"))
        ' Fields checked by the first run are still checked, and with the original-columns box
        ' cleared only they appear.
        Assert.Equal({"LastName|SecondaryAddress|Phone|AltPhone", "Archer|400 Market Plaza, Suite 5|217-555-0101|217-555-0191", "Chen||617-555-0103|"}, Grid())
        ' The refusal message quotes the rejected name.
        Assert.Equal("'Nope' is Not a Valid Query", Process("Nope", "", "Business,Home,Mobile"))
    End Sub

    <Fact>
    Public Sub QueryColumnsNamedLikeAFieldAreRenamedOrig()
        Assert.Equal("", Process("Major Prospects", "REId,LastName", orig:=True))
        ' LastName and Target clash with field names and get _orig; Target is renamed though
        ' unchecked, so any field name counts, while Specific Record keeps its name.
        Assert.Equal({"REId|LastName|Specific Record|LastName_orig|Target_orig", "101|Archer|101|Archer|Major Gift", "103|Chen|103|Chen|Planned Gift"}, Grid())
    End Sub

    <Theory>
    <InlineData("", "LastName", "--Select--,--Select--,--Select--", "You Must First Enter a Query")>
    <InlineData("Major Prospects", "", "--Select--,--Select--,--Select--", "No Fields Have Been Selected To Display")>
    <InlineData("Major Prospects", "SecondaryCity,Phone", "--Select--,--Select--,--Select--", "You Must First Enter a Secondary Address Type")>
    <InlineData("Major Prospects", "PhoneType", "Home,--Select--,Home", "You Must First Enter a Phone Type")>
    <InlineData("Major Prospects", "AltPhoneType", "Home,Home,--Select--", "You Must First Enter an Alternate Phone Type")>
    <InlineData("Nope", "LastName", "--Select--,--Select--,--Select--", "'Nope' is Not a Valid Query")>
    <InlineData("Event Registrants", "LastName", "--Select--,--Select--,--Select--", "This Query Type Is Not Valid")>
    <InlineData("Fund List", "LastName", "--Select--,--Select--,--Select--", "No REId Defined" & vbNewLine & "The Query Must Contain The Column 'Individual Specific Record'")>
    Public Sub ProcessRefusals(query As String, fields As String, types As String, message As String)
        ' StartsWith lets the message run on past the expected text; every refusal leaves the grid
        ' empty.
        Assert.StartsWith(message, Process(query, fields, types))
        Assert.Equal(0, C(Of DataGridView)("dgvData").RowCount)
    End Sub

    <Fact>
    Public Sub MembershipQueryReadsItsIdsFromConstituentSpecificRecord()
        Assert.Equal("", Process("Current Members", "REId,LastName"))
        ' A membership query's ids come from Constituent Specific Record, not Individual Specific
        ' Record.
        Assert.Equal({"REId|LastName", "102|Baker", "105|Evans"}, Grid())
    End Sub

    <Fact>
    Public Sub ExportWritesEveryRowWithTheDelimiterReplacedInValues()
        ProcessDonors()
        C(Of TextBox)("tbxExportPath").Text = ExportDir
        C(Of TextBox)("tbxFilename").Text = "donors"
        ' With commas as delimiter a comma inside a value becomes a space, which gives the double
        ' space in "400 Market Plaza  Suite 5".
        Assert.StartsWith("Your Export Is Complete!", Export(headings:=True))
        Assert.Equal({"LastName,SecondaryAddress,Phone,AltPhone,Fund Description,Individual Specific Record,Gift Amount",
                      "Archer,400 Market Plaza  Suite 5,217-555-0101,217-555-0191,Annual Fund,101,250.00",
                      "Baker,,303-555-0177,,Annual Fund,102,75.00",
                      "Delta Foundation,1 Foundation Square,,,Building Fund,104,5000.00",
                      ",,,,Building Fund,999,20.00"}, File.ReadAllLines(Path.Combine(ExportDir, "donors.csv")))
        ' The tab export writes donors.txt with no heading line, and its commas stay, since only
        ' the chosen delimiter is replaced.
        Export(tab:=True)
        Assert.Equal({"Archer" & vbTab & "400 Market Plaza, Suite 5" & vbTab & "217-555-0101" & vbTab & "217-555-0191" & vbTab & "Annual Fund" & vbTab & "101" & vbTab & "250.00",
                      "Baker" & vbTab & vbTab & "303-555-0177" & vbTab & vbTab & "Annual Fund" & vbTab & "102" & vbTab & "75.00",
                      "Delta Foundation" & vbTab & "1 Foundation Square" & vbTab & vbTab & vbTab & "Building Fund" & vbTab & "104" & vbTab & "5000.00",
                      vbTab & vbTab & vbTab & vbTab & "Building Fund" & vbTab & "999" & vbTab & "20.00"}, File.ReadAllLines(Path.Combine(ExportDir, "donors.txt")))
    End Sub

    <Fact>
    Public Sub ExportRefusesNoDataNoPathAndNoFileName()
        ' Checks run in order: data, then path, then file name; no refusal writes a file.
        Assert.Equal("You Currently Have No Data to Export", Export())
        Process("Major Prospects", "LastName")
        Assert.Equal("You Must First Enter An Export Path", Export())
        C(Of TextBox)("tbxExportPath").Text = ExportDir
        Assert.Equal("You Must First Enter a Filename", Export())
        Assert.Empty(Directory.GetFiles(ExportDir))
    End Sub

    <Fact>
    Public Sub SelectAllAndSelectNoneCheckEveryField()
        Dim clb = C(Of CheckedListBox)("clbFields")
        C(Of Button)("btnFieldsSelectAll").PerformClick()
        Assert.Equal(clb.Items.Count, clb.CheckedItems.Count)
        C(Of Button)("btnFieldsSelectNone").PerformClick()
        Assert.Equal(0, clb.CheckedItems.Count)
    End Sub

    <Fact>
    Public Sub BrowseSetsTheExportFolder()
        Modal(AddressOf C(Of Button)("btnFilePath").PerformClick,
              Sub(f)
                  Dim tree = All(f).OfType(Of TreeView)().First()
                  ' The first child of the tree's first root is selected; the test expects that to
                  ' be the user's Personal folder.
                  tree.SelectedNode = tree.Nodes(0).Nodes(0)
              End Sub)
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), C(Of TextBox)("tbxExportPath").Text)
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheRowsConstituent()
        ProcessDonors()
        ' OnCellDoubleClick is protected, so it is invoked by reflection; column 0, row 2 is the
        ' Delta Foundation row, and Modal returns the opened form's caption.
        Dim doubleClick = GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        Assert.Equal("Constituent: Delta Foundation",
                     Modal(Sub() doubleClick.Invoke(C(Of DataGridView)("dgvData"), {New DataGridViewCellEventArgs(0, 2)})))
    End Sub
End Class
