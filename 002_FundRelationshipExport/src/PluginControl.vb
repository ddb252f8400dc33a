' Runs a saved query, loads the record behind each result row, shows the chosen fields in a grid
' and writes that grid to a delimited file. On load, the field list is filled from the public
' properties of CDataItems, and the address and phone type lists are filled from code tables, each
' with a "--Select--" placeholder at index 0. On Process, the query's id column is first resolved
' through GetQueryType, either from the search screen or by VerifyQueryName. GetBaseData then
' walks the query rows, calling GetConstituentData for each one and caching raw values and column
' names. BindData builds the grid's table from what GetBaseData left in QueryColumnName, QRowArray
' and REQueryColumnsArray, so GetBaseData must run first. Export hands the bound grid to
' ExportToCsv.
Option Explicit On
Imports Eltelix.PIA.RE7

''' <summary>
''' The three GUID constants below are passed to ComClass, which gives the class, its interface and
''' its event interface those COM identities; changing them changes what COM clients find
''' registered.
''' </summary>
<ComClass(PluginControl.ClassId, PluginControl.InterfaceId, PluginControl.EventsId)> _
Public Class PluginControl

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before anything else here so the controls exist before any
    ''' handler, such as PluginControl_Load, touches them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

#Region " VB Implements Plug-In Control Interface "

    Public Const ClassId As String = "B658EB33-6CDB-4543-AB2A-F3FE2AA68A8F"
    Public Const InterfaceId As String = "C9E24C52-B9E7-4fb1-8563-1B9CD3EA33EA"
    Public Const EventsId As String = "44D3A02D-1923-4d00-B8F7-3BB009A108F4"

#End Region

#Region " Additional Control Code "

    ''' <summary>
    ''' Names of the checked field-list items, in check order, rebuilt on each Process click and
    ''' passed to BindData as the table's column names.
    ''' </summary>
    Dim FieldsArray As ArrayList

    ''' <summary>
    ''' Set from cbxColumnHeadings on each export and passed to ExportToCsv as its header flag.
    ''' </summary>
    Dim bColumnHeadings As Boolean

    ''' <summary>
    ''' One ArrayList per query row holding that row's raw field values, in the same order as
    ''' REQueryColumnsArray; filled by GetBaseData and read by BindData.
    ''' </summary>
    Dim QRowArray As ArrayList
    ''' <summary>
    ''' Query column names captured by GetBaseData; BindData renames in place any that equal a
    ''' CDataItems property name by appending "_orig".
    ''' </summary>
    Dim REQueryColumnsArray As ArrayList

    ''' <summary>
    ''' Nothing means no query type has been resolved yet. btnProcess_Click uses that to decide
    ''' whether a typed query name must be verified first. Editing the query box clears it, so the
    ''' next run verifies the typed name again.
    ''' </summary>
    Dim QueryColumnName As String = Nothing


    ''' <summary>
    ''' Searches every saved query for one whose short name equals the text box exactly, and on the
    ''' first match sets QueryColumnName through GetQueryType. Returns False when no query matches,
    ''' when an error message is shown, or when there is no session context, since the function then
    ''' ends without a Return.
    ''' </summary>
    Private Function VerifyQueryName() As Boolean
        If Not (RESessionContext Is Nothing) Then

            Dim Queries As New WELSANOR.CQueryObjects

            Try

                With Queries
                    .Init(RESessionContext)

                    ' The query collection is 1-based, so the loop runs from 1 through Count.
                    For i = 1 To .Count()
                        If .Item(i).Fields(WELSANOR.EQUERIES2Fields.eQUERIES_SHORT_NAME) = Me.tbxFundQuery.Text Then
                            Call GetQueryType(.Item(i).Fields(WELSANOR.EQUERIES2Fields.eQUERIES_QUERY_TYPE))
                            ' Returning on the first match means that if two queries share a short
                            ' name, the earlier one in the collection decides the type.
                            Return True
                        End If
                    Next
                End With

                ' Reached only after every query was compared without a match.
                Return False
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
                Return False
            Finally
                ' The Finally also runs after either Return inside the Try, so the collection is
                ' closed down on every path.
                If Not (Queries Is Nothing) Then
                    Queries.CloseDown()
                    Queries = Nothing
                End If
            End Try
        End If
    End Function

    ''' <summary>
    ''' Opens the search screen limited to queries, with adding new records turned off. When the
    ''' user picks one, its short name goes into the text box and its type sets QueryColumnName.
    ''' </summary>
    Private Sub QuerySearch()
        If Not (RESessionContext Is Nothing) Then

            Dim objREServices As New WELSANOR.REServices
            Dim objDataObject As WELSANOR.CQueryObject = Nothing
            Dim objSearch As WELSANOR.IBBSearchScreen = Nothing
            Dim dataArray() As Object = {}

            Try
                objREServices.Init(RESessionContext)
                objSearch = CType(objREServices.CreateServiceObject(WELSANOR.bbServiceObjects.eSearchScreen), WELSANOR.IBBSearchScreen)

                With objSearch
                    .Init(RESessionContext)

                    .AddSearchType(WELSANOR.bbSearchTypes.eQueries, dataArray)
                    .AllowAddNew(WELSANOR.bbSearchTypes.eDataObjects) = False
                    .ShowSearchForm()
                    ' A SelectedID of zero or less is treated as no choice, and the text and type
                    ' are left as they were.
                    If .SelectedID > 0 Then
                        objDataObject = CType(.SelectedDataObject, WELSANOR.CQueryObject)
                        ' Setting the text raises tbxFundQuery_TextChanged, which clears
                        ' QueryColumnName, so GetQueryType has to run after this line; in the
                        ' opposite order Process would see Nothing and verify the name again.
                        Me.tbxFundQuery.Text = objDataObject.Fields(WELSANOR.EQUERIES2Fields.eQUERIES_SHORT_NAME)
                        Call GetQueryType(objDataObject.Fields(WELSANOR.EQUERIES2Fields.eQUERIES_QUERY_TYPE))
                        ' After this release the variable is Nothing, so the Finally check skips a
                        ' second CloseDown.
                        objDataObject.CloseDown()
                        objDataObject = Nothing
                    End If
                End With
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
            Finally
                If Not (objSearch Is Nothing) Then
                    objSearch.CloseDown()
                    objSearch = Nothing
                End If
                If Not (objREServices Is Nothing) Then
                    objREServices.CloseDown()
                    objREServices = Nothing
                End If
                If Not (objDataObject Is Nothing) Then
                    objDataObject.CloseDown()
                    objDataObject = Nothing
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Maps a query type number to the name of the column that holds each row's record id, by the
    ''' enum member's name. Example: a FUND query yields "Individual Specific Record", a MEMBERSHIP
    ''' query "Constituent Specific Record". A number with no named member converts to its digits as
    ''' text, matches no Case and gives "Invalid"; GetBaseData then rejects the query.
    ''' </summary>
    Private Sub GetQueryType(ByVal QueryType As Integer)
        Try
            Dim eType As QueryTypeEnum = CType(QueryType, QueryTypeEnum)
            ' If the conversion or the Select throws, this empty string stays in QueryColumnName,
            ' which is neither Nothing nor "Invalid".
            QueryColumnName = ""

            Select Case eType.ToString
                Case "ACTION"
                    QueryColumnName = "Specific Record"
                Case "APPEAL"
                    QueryColumnName = "Specific Record"
                Case "CONSTITUENT"
                    QueryColumnName = "Specific Record"
                Case "FUND"
                    QueryColumnName = "Individual Specific Record"
                Case "GIFT"
                    QueryColumnName = "Specific Record"
                Case "INDIVIDUAL"
                    QueryColumnName = "Specific Record"
                Case "JOB"
                    QueryColumnName = "Specific Record"
                Case "MEMBERSHIP"
                    QueryColumnName = "Constituent Specific Record"
                Case "ORGANIZATION"
                    QueryColumnName = "Specific Record"
                Case "PARTICIPANT"
                    QueryColumnName = "Constituent Specific Record"
                Case "RELATIONSHIP"
                    QueryColumnName = "Specific Record"
                Case Else
                    QueryColumnName = "Invalid"
            End Select
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the named query and checks it before reading rows: an "Invalid" type or a missing id
    ''' column shows a message and returns Nothing. Otherwise each query row adds one CDataItems to
    ''' Data and one raw-value list to QRowArray, so both keep the same length and order, which
    ''' BindData relies on when it copies raw values by row index. If an exception occurs midway,
    ''' the message is shown and the partly filled Data is still returned.
    ''' </summary>
    Private Function GetBaseData(ByVal REQuery As String) As CData
        If Not (RESessionContext Is Nothing) Then
            Dim objQuery As New WELSANOR.CQueryObject
            Dim Data As New CData


            Try
                objQuery.Init(RESessionContext)

                objQuery.LoadByField(WELSANOR.bbQueryUniqueFields.eQUERY_KEY_SHORT_NAME, REQuery)
                ' Because the query set is opened before the type check, the early Returns below
                ' still pass through the Finally, which closes it.
                objQuery.QuerySet.OpenQuerySet()

                'If the Query is not valid return Nothing
                If QueryColumnName = "Invalid" Then
                    ' Returning here leaves QRowArray and REQueryColumnsArray holding whatever an
                    ' earlier run stored, since they are only reassigned further down.
                    MsgBox("This Query Type Is Not Valid" & vbNewLine & "Please Select Another Query Type", MsgBoxStyle.Exclamation, "The Raiser's Edge")
                    Return Nothing
                End If

                ' Get Every Column In The Query
                REQueryColumnsArray = New ArrayList

                Dim columnCount As Integer

                'Test Whether Or Not The Column Exists In The Query To Record An Appropriate REId
                Dim blnIdColumnFound As Boolean = False
                ' Read once and reused for every row's values below.
                columnCount = objQuery.QuerySet.FieldCount

                ' Field positions 1 through FieldCount - 1 are read, so position 0 is left out of
                ' both the column list and each row's values. Example: a FieldCount of 4 gives
                ' positions 1, 2 and 3.
                For x = 1 To columnCount - 1
                    REQueryColumnsArray.Add(objQuery.QuerySet.FieldName(x).ToString)
                    ' Only the id column that GetQueryType gives for this query's type lets the
                    ' query proceed, as the id is read from the column named by QueryColumnName.
                    If objQuery.QuerySet.FieldName(x).ToString = QueryColumnName Then
                        blnIdColumnFound = True
                    End If
                Next


                If Not blnIdColumnFound Then
                    MsgBox("No REId Defined" & vbNewLine & "The Query Must Contain The Column '" & QueryColumnName & "'", MsgBoxStyle.Exclamation, "The Raiser's Edge")
                    Return Nothing
                Else

                    ' Check For Data Within The Query
                    QRowArray = New ArrayList
                    ' A query with no rows leaves Data empty but not Nothing, and BindData then
                    ' builds a table with columns only.
                    Do While Not objQuery.QuerySet.EOF
                        Dim DataItems As New CDataItems
                        ' The id is kept as text here; GetConstituentData converts it with CInt.
                        DataItems.REId = CStr((objQuery.QuerySet.Fieldvalue(QueryColumnName)))

                        ' Get The Constituent Data From RE

                        Dim FurtherDataItems As CDataItems
                        ' GetConstituentData fills the object it is given and returns Nothing only
                        ' on a COMException; that row then gets a blank CDataItems, so row
                        ' positions still line up with QRowArray.
                        FurtherDataItems = GetConstituentData(DataItems)

                        If Not (FurtherDataItems Is Nothing) Then
                            Data.DataItems.Add(FurtherDataItems)
                        Else
                            Data.DataItems.Add(New CDataItems)
                        End If

                        ' Get The Query Row Data
                        Dim QueryRowItems As New ArrayList
                        ' Same position range as the column names above, so index q of each row
                        ' list matches index q of REQueryColumnsArray.
                        For t = 1 To columnCount - 1
                            QueryRowItems.Add(objQuery.QuerySet.Fieldvalue(t))
                        Next
                        QRowArray.Add(QueryRowItems)

                        objQuery.QuerySet.MoveNext()
                    Loop
                End If

            Catch ex As Exception
                MsgBox(ex.Message.ToString)
            Finally
                If Not (objQuery Is Nothing) Then
                    objQuery.QuerySet.CloseDown()
                    objQuery.CloseDown()
                    objQuery = Nothing
                End If
            End Try

            Return Data
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Builds a string-typed DataTable and binds it to the grid. Returns False on any error, after
    ''' showing its message.
    ''' </summary>
    Public Function BindData(ByVal Data As CData, ByVal FieldsArray As ArrayList) As Boolean
        Try
            Dim DataItems As CDataItems
            Dim dtData As System.Data.DataTable = New System.Data.DataTable("Table")
            ' iREId holds the record id that the double-click handler reads from the row. It is
            ' hidden below, so the grid neither shows nor exports it.
            dtData.Columns.Add("iREId")

            ' One column per checked field, named exactly as the field, so the Select below can
            ' write Row(name).
            For i As Integer = 0 To FieldsArray.Count - 1
                dtData.Columns.Add(FieldsArray.Item(i).ToString)
            Next

            ' Raw query columns are appended only when the include box is checked. A query column
            ' whose name exactly equals a CDataItems property is renamed first, so it does not
            ' clash with the field column of that name. Example: a query column "LastName" becomes
            ' "LastName_orig".
            If Me.cbxIncludeOrigQuery.Checked Then
                If Not (REQueryColumnsArray Is Nothing) Then
                    Dim ItemProperties As System.Reflection.PropertyInfo() = GetType(CDataItems).GetProperties()

                    For i As Integer = 0 To REQueryColumnsArray.Count - 1
                        ' Iterate through every query result
                        For Each PropInfo As System.Reflection.PropertyInfo In ItemProperties
                            ' Iterate through every class property
                            ' If the REQueryColumnArray column conforms to a class property then amend it
                            If REQueryColumnsArray.Item(i) = PropInfo.Name Then
                                ' The rename changes REQueryColumnsArray itself, so the later copy
                                ' of raw values addresses the renamed columns.
                                REQueryColumnsArray.Item(i) = REQueryColumnsArray.Item(i).ToString & "_orig"
                            End If
                        Next
                    Next

                    For e As Integer = 0 To REQueryColumnsArray.Count - 1
                        dtData.Columns.Add(REQueryColumnsArray.Item(e).ToString)
                    Next
                End If
            End If


            ' One table row per DataItems entry, in order; iREId is always set, the other cells
            ' only for checked fields.
            For x As Integer = 0 To Data.DataItems.Count - 1
                DataItems = CType(Data.DataItems.Item(x), CDataItems)

                Dim Row As System.Data.DataRow = dtData.NewRow

                Row("iREId") = DataItems.REId

                ' A checked name with no Case arm leaves its column DBNull.
                For y As Integer = 0 To FieldsArray.Count - 1
                    ' Loop through each of the fields to check and bind
                    Select Case FieldsArray.Item(y).ToString
                        Case "REId"
                            Row("REId") = DataItems.REId
                        Case "FirstName"
                            Row("FirstName") = DataItems.FirstName
                        Case "MI"
                            Row("MI") = DataItems.MI
                        Case "LastName"
                            Row("LastName") = DataItems.LastName
                        Case "NickName"
                            Row("NickName") = DataItems.NickName
                        Case "Title1"
                            Row("Title1") = DataItems.Title1
                        Case "Title2"
                            Row("Title2") = DataItems.Title2
                        Case "Suffix1"
                            Row("Suffix1") = DataItems.Suffix1
                        Case "Suffix2"
                            Row("Suffix2") = DataItems.Suffix2
                        Case "SSN"
                            Row("SSN") = DataItems.SSN
                        Case "Religion"
                            Row("Religion") = DataItems.Religion
                        Case "MaritalStatus"
                            Row("MaritalStatus") = DataItems.MaritalStatus
                        Case "MaidenName"
                            Row("MaidenName") = DataItems.MaidenName
                        Case "Ethnicity"
                            Row("Ethnicity") = DataItems.Ethnicity
                        Case "DOB"
                            Row("DOB") = DataItems.DOB
                        Case "BirthPlace"
                            Row("BirthPlace") = DataItems.BirthPlace
                        Case "Gender"
                            Row("Gender") = DataItems.Gender
                        Case "PrimarySalutation"
                            Row("PrimarySalutation") = DataItems.PrimarySalutation
                        Case "PrimaryAddressee"
                            Row("PrimaryAddressee") = DataItems.PrimaryAddressee
                        Case "Target"
                            Row("Target") = DataItems.Target
                        Case "Income"
                            Row("Income") = DataItems.Income
                        Case "PreferredAddress"
                            Row("PreferredAddress") = DataItems.PreferredAddress
                        Case "PreferredCity"
                            Row("PreferredCity") = DataItems.PreferredCity
                        Case "PreferredState"
                            Row("PreferredState") = DataItems.PreferredState
                        Case "PreferredZip"
                            Row("PreferredZip") = DataItems.PreferredZip
                        Case "PreferredAddressType"
                            Row("PreferredAddressType") = DataItems.PreferredAddressType
                        Case "SecondaryAddress"
                            Row("SecondaryAddress") = DataItems.SecondaryAddress
                        Case "SecondaryCity"
                            Row("SecondaryCity") = DataItems.SecondaryCity
                        Case "SecondaryState"
                            Row("SecondaryState") = DataItems.SecondaryState
                        Case "SecondaryZip"
                            Row("SecondaryZip") = DataItems.SecondaryZip
                        Case "SecondaryAddressType"
                            Row("SecondaryAddressType") = DataItems.SecondaryAddressType
                        Case "Phone"
                            Row("Phone") = DataItems.Phone
                        Case "PhoneType"
                            Row("PhoneType") = DataItems.PhoneType
                        Case "AltPhone"
                            Row("AltPhone") = DataItems.AltPhone
                        Case "AltPhoneType"
                            Row("AltPhoneType") = DataItems.AltPhoneType
                    End Select
                Next


                dtData.Rows.Add(Row)
            Next


            ' Raw values go into rows already added, matched by position: QRowArray entry i
            ' belongs to table row i because GetBaseData adds one item to each list per query row.
            ' Nothing values are skipped and stay DBNull; others are stored as text.
            If Me.cbxIncludeOrigQuery.Checked Then
                If Not (QRowArray Is Nothing) Then
                    For i As Integer = 0 To QRowArray.Count - 1
                        Dim QueryRowData As ArrayList

                        QueryRowData = CType(QRowArray.Item(i), ArrayList)
                        For q As Integer = 0 To QueryRowData.Count - 1
                            If Not (QueryRowData.Item(q) Is Nothing) Then
                                dtData.Rows(i).Item(REQueryColumnsArray.Item(q)) = QueryRowData.Item(q).ToString
                            End If
                        Next
                    Next
                End If
            End If

            dtData.Columns(0).ColumnMapping = System.Data.MappingType.Hidden
            ' Drops columns from an earlier binding before the new table is set as the source.
            dgvData.Columns.Clear()
            Me.dgvData.DataSource = dtData

            Return True
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the record whose id is in DataItems.REId and copies name, personal and salutation
    ''' fields onto the same object, which is also the return value. On a COMException it returns
    ''' Nothing; on any other exception it shows the message and returns the object with whatever
    ''' fields were set so far. Without a session context the object comes back unchanged.
    ''' </summary>
    Public Function GetConstituentData(ByVal DataItems As CDataItems) As CDataItems
        If Not (RESessionContext Is Nothing) Then
            Dim objRecord As New WELSANOR.CRecord

            Try
                objRecord.Init(RESessionContext)

                ' Id text that CInt cannot convert raises an exception that is not a COMException,
                ' so it reaches the general Catch and its message is shown.
                objRecord.Load(CInt(DataItems.REId), True)
                With objRecord
                    DataItems.FirstName = .Fields(WELSANOR.ERECORDSFields.eRECORDS_FIRST_NAME)
                    DataItems.MI = .Fields(WELSANOR.ERECORDSFields.eRECORDS_MIDDLE_NAME)
                    ' LastName is filled from the sort-name field.
                    DataItems.LastName = .Fields(WELSANOR.ERECORDSFields.eRECORDS_SORT_NAME)
                    DataItems.MaritalStatus = .Fields(WELSANOR.ERECORDSFields.eRECORDS_MARITAL_STATUS)
                    DataItems.NickName = .Fields(WELSANOR.ERECORDSFields.eRECORDS_NICKNAME)
                    DataItems.Ethnicity = .Fields(WELSANOR.ERECORDSFields.eRECORDS_ETHNICITY)
                    DataItems.DOB = .Fields(WELSANOR.ERECORDSFields.eRECORDS_BIRTHDATE)
                    DataItems.Gender = .Fields(WELSANOR.ERECORDSFields.eRECORDS_GENDER)
                    DataItems.Title1 = .Fields(WELSANOR.ERECORDSFields.eRECORDS_TITLE_1)
                    DataItems.Title2 = .Fields(WELSANOR.ERECORDSFields.eRECORDS_TITLE_2)
                    DataItems.Suffix1 = .Fields(WELSANOR.ERECORDSFields.eRECORDS_SUFFIX_1)
                    DataItems.Suffix2 = .Fields(WELSANOR.ERECORDSFields.eRECORDS_SUFFIX_2)
                    DataItems.SSN = .Fields(WELSANOR.ERECORDSFields.eRECORDS_SS_NO)
                    DataItems.Religion = .Fields(WELSANOR.ERECORDSFields.eRECORDS_RELIGION)
                    DataItems.MaidenName = .Fields(WELSANOR.ERECORDSFields.eRECORDS_MAIDEN_NAME)
                    DataItems.BirthPlace = .Fields(WELSANOR.ERECORDSFields.eRECORDS_BIRTHPLACE)
                    DataItems.Target = .Fields(WELSANOR.ERECORDSFields.eRECORDS_TARGET)
                    DataItems.Income = .Fields(WELSANOR.ERECORDSFields.eRECORDS_INCOME)
                    DataItems.PrimarySalutation = .Fields(WELSANOR.ERECORDSFields.eRECORDS_SALUTATION_1)
                    DataItems.PrimaryAddressee = .Fields(WELSANOR.ERECORDSFields.eRECORDS_ADDRESSEE_1)

                    ' Run Through The Constituent Address Fields For The Preferred Address, Then Pick Up The Address Details

                    For i = 1 To .Addresses.Count
                        ' Every address is examined, so if several are flagged preferred, or
                        ' several match the chosen type, the last one in the collection wins.
                        If .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_PREFERRED) = True Then
                            DataItems.PreferredAddress = .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_BLOCK)
                            DataItems.PreferredCity = .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_CITY)
                            DataItems.PreferredState = .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_STATE)
                            DataItems.PreferredZip = .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_POSTCODE)
                            DataItems.PreferredAddressType = .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_TYPE)
                        End If

                        ' Index 0 is the "--Select--" placeholder added by LoadAddressTypes, so a
                        ' secondary address is looked for only when a real type is chosen; the
                        ' match is on the type's description text.
                        If Me.cbxAddressTypes.SelectedIndex <> 0 Then
                            If .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_TYPE) = Me.cbxAddressTypes.SelectedItem.ToString Then
                                DataItems.SecondaryAddress = .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_BLOCK)
                                DataItems.SecondaryCity = .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_CITY)
                                DataItems.SecondaryState = .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_STATE)
                                DataItems.SecondaryZip = .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_POSTCODE)
                                DataItems.SecondaryAddressType = .Addresses.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESSFields.eADDRESS_TYPE)
                            End If
                        End If
                    Next


                    ' Phones come only from the record's preferred address; the last phone whose
                    ' type text equals the chosen type is kept.
                    If Me.cbxPhoneTypes.SelectedIndex <> 0 Then
                        ' Once Found, Get The Preferred Phone Information
                        For i = 1 To .PreferredAddress.Phones.Count
                            If .PreferredAddress.Phones.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESS_PHONEFields.eADDRESS_PHONE_TYPE) = Me.cbxPhoneTypes.SelectedItem.ToString Then
                                DataItems.Phone = .PreferredAddress.Phones.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESS_PHONEFields.eADDRESS_PHONE_NUMBER)
                                DataItems.PhoneType = .PreferredAddress.Phones.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESS_PHONEFields.eADDRESS_PHONE_TYPE)
                            End If
                        Next
                    End If


                    ' Same search with the alternate type; choosing the same type in both lists
                    ' fills Phone and AltPhone with the same number.
                    If Me.cbxAltPhoneTypes.SelectedIndex <> 0 Then
                        ' Once Found, Get The Alternate Phone Information
                        For i = 1 To .PreferredAddress.Phones.Count
                            If .PreferredAddress.Phones.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESS_PHONEFields.eADDRESS_PHONE_TYPE) = Me.cbxAltPhoneTypes.SelectedItem.ToString Then
                                DataItems.AltPhone = .PreferredAddress.Phones.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESS_PHONEFields.eADDRESS_PHONE_NUMBER)
                                DataItems.AltPhoneType = .PreferredAddress.Phones.Item(i).Fields(WELSANOR.ECONSTIT_ADDRESS_PHONEFields.eADDRESS_PHONE_TYPE)
                            End If
                        Next
                    End If
                End With
            Catch excom As System.Runtime.InteropServices.COMException
                ' Returning Nothing here makes GetBaseData add a blank CDataItems for this row,
                ' with no message shown.
                Return Nothing
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
            Finally
                If Not (objRecord Is Nothing) Then
                    objRecord.CloseDown()
                    objRecord = Nothing
                End If
            End Try
        End If
        Return DataItems
    End Function

    ''' <summary>
    ''' Fills the address type list from the address type code table: a "--Select--" placeholder at
    ''' index 0, then each non-blank description, then the placeholder is selected.
    ''' GetConstituentData and btnProcess_Click both read index 0 as no type chosen.
    ''' </summary>
    Private Sub LoadAddressTypes()
        Dim objREServices As New WELSANOR.REServices
        Dim objServer As WELSANOR.CCodeTablesServer = Nothing

        Try
            With objREServices
                .Init(RESessionContext)
                objServer = CType(.CreateServiceObject(WELSANOR.bbServiceObjects.eCodeTablesServer), WELSANOR.CCodeTablesServer)
            End With

            With objServer
                .Init(RESessionContext)
                ' The result is a two-dimensional array whose row 1 holds the descriptions.
                ' Entries 0 through GetUpperBound(1) are read, and blank descriptions are
                ' skipped.
                Dim arCodeTable As Array = CType(.CodeTableGetDataArray(WELSANOR.ECodeTableNumbers.eCTConsAddrTypeCodes, False, True), Array)
                Me.cbxAddressTypes.Items.Add("--Select--")
                ' Example: an upper bound of 4 in dimension 1 gives entries 0 to 4, five
                ' candidates, of which the blank ones are dropped.
                For i As Integer = 0 To arCodeTable.GetUpperBound(1)
                    If arCodeTable(1, i).ToString <> "" Then
                        Me.cbxAddressTypes.Items.Add(arCodeTable(1, i).ToString)
                    End If
                Next
                Me.cbxAddressTypes.SelectedIndex = 0
            End With
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally
            If Not (objServer Is Nothing) Then
                objServer.CloseDown()
                objServer = Nothing
            End If
            If Not (objREServices Is Nothing) Then
                objREServices.CloseDown()
                objREServices = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as LoadAddressTypes, using the phone type table. Both phone lists are filled
    ''' from a single read, so they offer the same choices, each with its own placeholder at index
    ''' 0.
    ''' </summary>
    Private Sub LoadPhoneTypes()
        Dim objREServices As New WELSANOR.REServices
        Dim objServer As WELSANOR.CCodeTablesServer = Nothing

        Try
            With objREServices
                .Init(RESessionContext)
                objServer = CType(.CreateServiceObject(WELSANOR.bbServiceObjects.eCodeTablesServer), WELSANOR.CCodeTablesServer)
            End With

            With objServer
                .Init(RESessionContext)
                Dim arCodeTable As Array = CType(.CodeTableGetDataArray(WELSANOR.ECodeTableNumbers.eCTConsPhoneTypeCodes, False, True), Array)
                Me.cbxPhoneTypes.Items.Add("--Select--")
                Me.cbxAltPhoneTypes.Items.Add("--Select--")
                For i As Integer = 0 To arCodeTable.GetUpperBound(1)
                    If arCodeTable(1, i).ToString <> "" Then
                        Me.cbxPhoneTypes.Items.Add(arCodeTable(1, i).ToString)
                        Me.cbxAltPhoneTypes.Items.Add(arCodeTable(1, i).ToString)
                    End If
                Next
                Me.cbxPhoneTypes.SelectedIndex = 0
                Me.cbxAltPhoneTypes.SelectedIndex = 0
            End With
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally
            If Not (objServer Is Nothing) Then
                objServer.CloseDown()
                objServer = Nothing
            End If
            If Not (objREServices Is Nothing) Then
                objREServices.CloseDown()
                objREServices = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the grid to the export path plus file name plus FileType, replacing any file of that
    ''' name. Header names have the delimiter removed. In each cell value, the delimiter's first
    ''' character becomes a space and CR-LF pairs are removed, so one grid row gives one line.
    ''' Example with ",": a cell "Smith, Jr" is written as "Smith  Jr".
    ''' </summary>
    Private Sub ExportToCsv(Optional ByVal DelimiterType As String = ",", Optional ByVal FileType As String = ".csv", Optional ByVal blnWriteColumnHeaderNames As Boolean = False)
        Dim oExportStreamWriter As IO.StreamWriter = Nothing

        Try
            Dim sFile As String = ""
            Dim sLine As String = ""

            ' btnExport_Click has already checked that neither the path nor the file name box is
            ' empty.
            sFile = Me.tbxExportPath.Text & "\" & Me.tbxFilename.Text & FileType
            oExportStreamWriter = New IO.StreamWriter(sFile)


            ' Loop the input fields
            Dim iLastColumn As Integer, iRowColumn As Integer

            iLastColumn = Me.dgvData.Columns.Count - 1

            ' Add the column headers if wanted
            If blnWriteColumnHeaderNames = True Then
                For iRowColumn = 0 To iLastColumn
                    ' IIf adds the delimiter after every header but the last. Example with columns
                    ' A, B and C and ",": "A,B,C".
                    sLine = sLine + (Replace(Me.dgvData.Columns(iRowColumn).Name, DelimiterType, "") & IIf(iRowColumn < iLastColumn, DelimiterType, ""))
                Next
                oExportStreamWriter.WriteLine(sLine)
            End If

            ' Select the info into the string
            For iIndex As Integer = 0 To Me.dgvData.Rows.Count - 2
                ' Rows 0 through Rows.Count - 2 are written, so the grid's last row is not
                ' exported.
                sLine = ""
                For iRowColumn = 0 To Me.dgvData.Rows(iIndex).Cells.Count - 1
                    ' Replace any delimiter characters within the value
                    If sLine = "" Then
                        ' While sLine is still empty (the first cell, or a DBNull first cell), the
                        ' delimiter is added only for columns after the first. Example: cells
                        ' DBNull, "A" and "B" give "", then ",A", then ",A,B".
                        If Not (TypeOf (Me.dgvData.Rows(iIndex).Cells(iRowColumn).Value) Is DBNull) Then
                            If iRowColumn > 0 Then
                                sLine = sLine + DelimiterType + Me.dgvData.Rows(iIndex).Cells(iRowColumn).Value.Replace(CChar(DelimiterType), " ")
                            Else
                                sLine = Me.dgvData.Rows(iIndex).Cells(iRowColumn).Value.Replace(CChar(DelimiterType), " ")
                            End If
                            ' Only full CR-LF pairs are removed, and the whole line built so far
                            ' is cleaned each time.
                            sLine = sLine.Replace(Microsoft.VisualBasic.vbNewLine, "")
                        Else
                            ' An empty cell writes no value but keeps its delimiter after the first column.
                            sLine = IIf(iRowColumn > 0, DelimiterType, "")
                        End If
                    Else
                        If Not (TypeOf (Me.dgvData.Rows(iIndex).Cells(iRowColumn).Value) Is DBNull) Then
                            sLine = sLine + DelimiterType + Me.dgvData.Rows(iIndex).Cells(iRowColumn).Value.Replace(CChar(DelimiterType), " ")
                            sLine = sLine.Replace(Microsoft.VisualBasic.vbNewLine, "")
                        Else
                            sLine = sLine + DelimiterType + Me.dgvData.Rows(iIndex).Cells(iRowColumn).Value
                        End If
                    End If
                Next
                oExportStreamWriter.WriteLine(sLine)
            Next iIndex
            ' Release the connection references
            oExportStreamWriter.Close()
            MsgBox("Your Export Is Complete!" & vbNewLine & vbNewLine & "Filename:  " & Me.tbxFilename.Text & FileType & vbNewLine & "Location:  " & Me.tbxExportPath.Text, MsgBoxStyle.Information, "The Raiser's Edge")
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        Finally
            ' A failed write still closes the file.
            If Not (oExportStreamWriter Is Nothing) Then
                ' On success the writer was already closed above; closing a StreamWriter again has
                ' no effect.
                oExportStreamWriter.Close()
                oExportStreamWriter = Nothing
            End If
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Lists every public property name of CDataItems as a checkable field. BindData matches these
    ''' names against its Case arms, so a new property appears here but stays blank until BindData
    ''' has a Case for it. The address and phone type lists are then loaded.
    ''' </summary>
    Private Sub PluginControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Dim ItemProperties As System.Reflection.PropertyInfo() = GetType(CDataItems).GetProperties()
            For Each PropInfo As System.Reflection.PropertyInfo In ItemProperties
                clbFields.Items.Add(PropInfo.Name)
            Next

            Call LoadAddressTypes()
            Call LoadPhoneTypes()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub btnQuerySearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnQuerySearch.Click
        Call QuerySearch()
    End Sub

    ''' <summary>
    ''' Any edit, including the one QuerySearch makes, marks the query type as unresolved.
    ''' </summary>
    Private Sub tbxFundQuery_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbxFundQuery.TextChanged
        QueryColumnName = Nothing
    End Sub

    ''' <summary>
    ''' Checks, in order: that a query name is entered; that at least one field is checked or the
    ''' raw-query option is on; then that a type is chosen for each checked group that needs one
    ''' (secondary address, phone, alternate phone). Only then does it resolve the query type if
    ''' needed and run GetBaseData and BindData; nothing is bound when GetBaseData returns Nothing.
    ''' </summary>
    Private Sub btnProcess_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnProcess.Click
        Dim EnableExportAddress As Boolean = False
        Dim EnableExportPhone As Boolean = False
        Dim EnableExportAlternate As Boolean = False
        Dim cbiDescr As Object

        Try
            If Me.tbxFundQuery.Text = "" Then
                MsgBox("You Must First Enter a Query", MsgBoxStyle.Critical, "The Raiser's Edge")
                Me.tbxFundQuery.Focus()
            ElseIf Me.clbFields.CheckedItems.Count = 0 And (Me.cbxIncludeOrigQuery.Checked = False) Then
                MsgBox("No Fields Have Been Selected To Display", MsgBoxStyle.Information, "The Raiser's Edge")
            Else
                'Ensure That The Export Criteria Is met
                Me.FieldsArray = New ArrayList

                For Each cbiDescr In Me.clbFields.CheckedItems
                    Me.FieldsArray.Add(cbiDescr.ToString)
                    ' Any of the five secondary-address fields requires an address type to be
                    ' chosen below.
                    If cbiDescr.ToString = "SecondaryAddress" Or cbiDescr.ToString = "SecondaryCity" Or cbiDescr.ToString = "SecondaryState" Or cbiDescr.ToString = "SecondaryZip" Or cbiDescr.ToString = "SecondaryAddressType" Then
                        EnableExportAddress = True
                    End If

                    If cbiDescr.ToString = "Phone" Or cbiDescr.ToString = "PhoneType" Then
                        EnableExportPhone = True
                    End If
                    If cbiDescr.ToString = "AltPhone" Or cbiDescr.ToString = "AltPhoneType" Then
                        EnableExportAlternate = True
                    End If
                Next

                If EnableExportAddress = True And (Me.cbxAddressTypes.SelectedIndex = 0) Then
                    MsgBox("You Must First Enter a Secondary Address Type Before Running This Query", MsgBoxStyle.Critical, "The Raiser's Edge")
                ElseIf EnableExportPhone = True And (Me.cbxPhoneTypes.SelectedIndex = 0) Then
                    MsgBox("You Must First Enter a Phone Type Before Running This Query", MsgBoxStyle.Critical, "The Raiser's Edge")
                ElseIf EnableExportAlternate = True And (Me.cbxAltPhoneTypes.SelectedIndex = 0) Then
                    MsgBox("You Must First Enter an Alternate Phone Type Before Running This Query", MsgBoxStyle.Critical, "The Raiser's Edge")
                Else
                    If Me.tbxFundQuery.Text <> "" Then
                        Dim Data As CData

                        ' A value here means QuerySearch or an earlier VerifyQueryName set it and
                        ' the text has not changed since. That includes "Invalid", which
                        ' GetBaseData reports.
                        If QueryColumnName IsNot Nothing Then
                            ' Button Query Search Has Been Used - Verification Not Required
                            Data = GetBaseData(Me.tbxFundQuery.Text)

                            If Not (Data Is Nothing) Then
                                BindData(Data, Me.FieldsArray)
                            End If
                        Else
                            'Validate That The Query Name Typed Into The Textbox Can Be Executed
                            If VerifyQueryName() Then
                                ' Reached only when a query with this exact short name exists;
                                ' QueryColumnName has just been set from its type.
                                Data = GetBaseData(Me.tbxFundQuery.Text)

                                If Not (Data Is Nothing) Then
                                    BindData(Data, Me.FieldsArray)
                                End If
                            Else
                                MsgBox("'" & Me.tbxFundQuery.Text & "' is Not a Valid Query", MsgBoxStyle.Critical, "The Raiser's Edge")
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Exports only when the grid has rows. The comma option writes a ".csv" file and the tab
    ''' option a ".txt" file.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
        Try

            If Me.dgvData.RowCount > 0 Then
                ' Reset first so that an unchecked box after an earlier checked run gives no
                ' headers.
                Me.bColumnHeadings = False
                If Me.cbxColumnHeadings.Checked Then
                    Me.bColumnHeadings = True
                End If

                Dim strDelimiter As String = ""
                Dim strFileType As String = ""

                ' If neither option is checked, both strings stay empty and are passed on as they
                ' are.
                If Me.rdoCommaDel.Checked Then
                    strDelimiter = ","
                    strFileType = ".csv"
                ElseIf Me.rdoTab.Checked Then
                    strDelimiter = vbTab
                    strFileType = ".txt"
                End If
                If (Me.tbxExportPath.Text = "") Then
                    MsgBox("You Must First Enter An Export Path", MsgBoxStyle.Critical, "The Raiser's Edge")
                    Me.tbxExportPath.Focus()
                ElseIf Me.tbxFilename.Text = "" Then
                    MsgBox("You Must First Enter a Filename", MsgBoxStyle.Critical, "The Raiser's Edge")
                    Me.tbxFilename.Focus()
                Else
                    Call Me.ExportToCsv(strDelimiter, strFileType, Me.bColumnHeadings)
                End If

            Else
                MsgBox("You Currently Have No Data to Export", MsgBoxStyle.Information, "The Raiser's Edge")
            End If



        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' SetItemCheckState on each index updates CheckedItems, which btnProcess_Click reads to build
    ''' FieldsArray.
    ''' </summary>
    Private Sub btnFieldsSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFieldsSelectAll.Click
        Try
            For i As Integer = 0 To Me.clbFields.Items.Count - 1
                Me.clbFields.SetItemCheckState(i, CheckState.Checked)
            Next
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub btnFieldsSelectNone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFieldsSelectNone.Click
        Try
            For i As Integer = 0 To Me.clbFields.Items.Count - 1
                Me.clbFields.SetItemCheckState(i, CheckState.Unchecked)
            Next
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog starts at the Desktop root with a preset path; the text box changes only when the
    ''' user confirms with OK.
    ''' </summary>
    Private Sub btnFilePath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFilePath.Click
        Dim FolderBrowserDialog1 As New Windows.Forms.FolderBrowserDialog()

        Try
            With FolderBrowserDialog1
                .RootFolder = Environment.SpecialFolder.Desktop
                .SelectedPath = "c:\windows"
                .Description = "Select The Folder To Export The File"
                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    Me.tbxExportPath.Text = .SelectedPath
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The id is converted with CInt and passed to OpenConstituent. Any failure, such as id text
    ''' that is not a number, is shown as a message.
    ''' </summary>
    Private Sub dgvData_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvData.CellDoubleClick
        Try
            ' iREId is hidden from the grid's columns, so it is read from the row's bound DataRowView.
            Dim iREId As Integer = CInt(CType(dgvData.Rows(e.RowIndex).DataBoundItem, System.Data.DataRowView)("iREId"))
            Call OpenConstituent(iREId)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try


    End Sub

End Class
