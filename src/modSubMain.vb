' Holds program-wide state read by other modules, such as connection strings from the application
' settings and form colours. Main sets it up at start: it refreshes the data tables, stops the
' program when no user row was found, then sets the colours and the share path.
Imports System.IO
Imports BRILATIA.ModSubs
Imports BRILATIA.ModFunc

Module ModSubMain

    'Forms
    Public _DCBackGround As Color
    Public _DCForeGround As Color
    Public _DCBackGroundTitle As Color
    Public _DCForeGroundTitle As Color

    'Datasets and tables
    Public _DrUserInfo As DataRow
    Public _DtPrgDet As DataTable
    Public _AStrDBCon(4) As String

    'Strings
    Public _StrDADSQLCon As String = My.Settings.StrDADSQLCon
    Public _StrCORESQLCon As String = My.Settings.StrCORESQLCon
    ''' <summary>
    ''' QueryMySQLData in ModFunc opens its connection with this string.
    ''' </summary>
    Public _StrWEBSQLCon As String = My.Settings.StrWEBSQLCon

    ' DAD constants
    Public _CONSTR_DAD As String = My.Settings.CONSTR_DAD
    Public _CONSTR_PROD As String = My.Settings.CONSTR_PROD
    Public _StrProgShareDirectory As String = My.Settings.StrProgShareDirectory
    Public _StrNetworkShareDirectory As String = My.Settings.StrNetworkShareDirectory

    'Filters
    Public _StrFltrImageFile = "Image Files (*.bmp, *.jpg, *.png)|*.bmp;*.jpg;*.png"
    Public _StrFltrTestFile = "Ascii Files (*.txt)|*.txt|(*.csv)|*.csv"

    Public Sub Main()

        'Overview: This sub is the first one to run for every process using this module

        ModSubs.RefreshDataSetTbls()

        ' RefreshDataSetTbls must fill the user row first; when it stays Nothing, End stops the
        ' whole program.
        If IsNothing(_DrUserInfo) Then
            MsgBox("User is not authorized to access this interface. Contact developer.", vbInformation, "GARDEZO Information Message")
            End
        End If

        'Form Colors and icons
        _DCBackGround = Color.DarkGray
        _DCForeGround = Color.White
        _DCBackGroundTitle = Color.DarkGray
        _DCForeGroundTitle = Color.White

        'Set program share directory for DA production
        If Not FileIO.FileSystem.DirectoryExists(_StrProgShareDirectory) Then FileIO.FileSystem.CreateDirectory(_StrProgShareDirectory)
        ' The directory is checked and created before the user name is appended, because the
        ' result ends in the name and an underscore and serves as a file name prefix.
        _StrProgShareDirectory = _StrProgShareDirectory & _DrUserInfo.Item("usrname") & "_"

    End Sub

End Module
