Option Explicit On

''' <summary>
''' One constituent's row. PluginControl_Load lists these properties by reflection, in this order,
''' and BindData reads each by the same name.
''' </summary>
Public Class CDataItems
    ''' <summary>
    ''' The 35 properties run from REId to AltPhoneType; the load test expects exactly that count,
    ''' with REId first and AltPhoneType last, so adding, removing or moving a property changes the
    ''' field list the user sees and breaks that test.
    ''' </summary>
    Public Property REId As String
    Public Property FirstName As String
    Public Property MI As String
    Public Property LastName As String
    Public Property NickName As String
    Public Property Title1 As String
    Public Property Title2 As String
    Public Property Suffix1 As String
    Public Property Suffix2 As String
    Public Property SSN As String
    Public Property Religion As String
    Public Property MaritalStatus As String
    Public Property MaidenName As String
    Public Property Ethnicity As String
    Public Property DOB As String
    Public Property BirthPlace As String
    Public Property Gender As String
    Public Property PrimarySalutation As String
    Public Property PrimaryAddressee As String
    Public Property Target As String
    Public Property Income As String
    Public Property PreferredAddress As String
    Public Property PreferredCity As String
    Public Property PreferredState As String
    Public Property PreferredZip As String
    Public Property PreferredAddressType As String
    ''' <summary>
    ''' The tests refuse a run that checks SecondaryCity while no address type is chosen, so the
    ''' Secondary fields depend on that choice.
    ''' </summary>
    Public Property SecondaryAddress As String
    Public Property SecondaryCity As String
    Public Property SecondaryState As String
    Public Property SecondaryZip As String
    Public Property SecondaryAddressType As String
    Public Property Phone As String
    ''' <summary>
    ''' Checking PhoneType with no phone type chosen is refused in the tests, and AltPhoneType
    ''' likewise needs an alternate phone type.
    ''' </summary>
    Public Property PhoneType As String
    Public Property AltPhone As String
    Public Property AltPhoneType As String
End Class
