Imports System.Drawing.Imaging
Imports Google.Apis.Auth
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Util.Store
Imports MySqlConnector
Imports Nevron.UI.WinForm.Controls
Imports Google.Apis.Sheets.v4.Data
Imports System.IO


Module ModFunc


    ''' <summary>
    ''' Returns whether the folder existed before the call, not after; when BolCreate is True, a
    ''' missing path is created one level at a time and the result is still False.
    ''' </summary>
    Function ChkDirExist(StrDir As String, Optional ByVal BolCreate As Boolean = True) As Boolean


        'Overview: Checks if a directory exists and creates it if it does not exist

        'Inputs: StrDIR  = Directory to check 
        '        BolCreate = Should directory be create it not exists

        'Outputs: ChkDirExist = True value indicating existence.




        'Declare variables
        Dim StrSubDirs() As String
        Dim i As Integer

        ChkDirExist = System.IO.Directory.Exists(StrDir)

        If ChkDirExist = False And BolCreate = True Then   'Directory does not exist and it must be created

            'Split directories
            StrSubDirs = Split(StrDir, "\")
            ' The first segment, such as "C:", is only the starting point and is never created.
            ' For example, "C:\A\B" builds "C:\A" and then "C:\A\B".
            StrDir = StrSubDirs(0)

            'Loop through directory path and create missing directories
            For i = 1 To StrSubDirs.GetUpperBound(0)
                StrDir = StrDir & "\" & StrSubDirs(i)
                If System.IO.Directory.Exists(StrDir) = False Then
                    System.IO.Directory.CreateDirectory(StrDir)
                End If
            Next i
        End If

        Return ChkDirExist

    End Function
    ''' <summary>
    ''' Splits a saved line at the commas outside double quotes; each field loses its quotes, so
    ''' "a,b","c" gives a,b and c.
    ''' </summary>
    Function SplitQuotedLine(StrLine As String) As String()
        Return Array.ConvertAll(Text.RegularExpressions.Regex.Split(StrLine, ",(?=(?:[^""]*""[^""]*"")*[^""]*$)"), Function(StrField) StrField.Trim(""""c))
    End Function
    ''' <summary>
    ''' CboListItems is late bound, so any object with Items.Count and Items.Add works, and a
    ''' mismatch fails only at run time. The function both checks and adds: it returns True for a
    ''' duplicate, and otherwise adds the trimmed value and returns False.
    ''' </summary>
    Function CheckDupComboValue(CboListItems As Object, StrCheckValue As String) As Boolean

        'Overview: Check for a dup value in a combo before adding list item

        'Inputs: CboListItems   = Combo to check
        '        StrCheckValue  = Value to check for

        'Outputs: CheckDupComboValue = True value indicating a dup value exists

        'Declare variables
        Dim i As Integer

        CheckDupComboValue = False

        'Check for existing value in combo
        For i = 0 To CboListItems.Items.Count - 1
            ' Both sides are trimmed, so " abc" and "abc" count as the same item.
            If Trim(StrCheckValue) = Trim(CboListItems.Items(i).ToString) Then
                CheckDupComboValue = True
                Exit For
            End If
        Next

        'Add value to combo if not a dup
        If CheckDupComboValue = False Then
            CboListItems.Items.Add(Trim(StrCheckValue))
        End If


        Return CheckDupComboValue

    End Function
    ''' <summary>
    ''' Moves a date back to the Monday of its week, with Sunday treated as the last day. For
    ''' example, Thursday 2014-02-06 goes back 3 days to 2014-02-03.
    ''' </summary>
    Function GetWeekOf(ByVal dDate As Date, Optional ByVal strDayOfWeek As String = "") As Date

        ' OVERVIEW: Calculate the week of date provided.
        ' VERSION HISTORY:
        '   1.0 - 2/04/2014: Initial version.

        Dim dWeekOf As Date = dDate
        ' Without a day name, the system's weekday name is used. The cases below match only
        ' English names, so Monday or any other name returns dDate unchanged.
        If strDayOfWeek = "" Then strDayOfWeek = WeekdayName(Weekday(dDate, vbSunday), False, vbSunday)
        Select Case UCase(strDayOfWeek)
            Case "TUESDAY"
                dWeekOf = DateAdd(DateInterval.Day, -1, dDate)
            Case "WEDNESDAY"
                dWeekOf = DateAdd(DateInterval.Day, -2, dDate)
            Case "THURSDAY"
                dWeekOf = DateAdd(DateInterval.Day, -3, dDate)
            Case "FRIDAY"
                dWeekOf = DateAdd(DateInterval.Day, -4, dDate)
            Case "SATURDAY"
                dWeekOf = DateAdd(DateInterval.Day, -5, dDate)
            Case "SUNDAY"
                dWeekOf = DateAdd(DateInterval.Day, -6, dDate)
        End Select

        ' The date goes through a yyyy-MM-dd string and back, which drops the time of day so the
        ' result is always at midnight.
        dWeekOf = Format(dWeekOf, "yyyy-MM-dd")

        Return dWeekOf

    End Function
    ''' <summary>
    ''' Each item text must be "start-end", with no other hyphen, because it is split on "-" and
    ''' each part is read by CDate. Returns a 2 x N array of yyyy-MM-dd strings, with row 0 holding
    ''' starts and row 1 holding ends. An empty combo returns Nothing.
    ''' </summary>
    Function GetDateRange(CboDateRange As NComboBox) As Array

        Dim ArrRange As String(,)
        Dim i As Integer
        Dim AryDateRange() As String

        If CboDateRange.Items.Count = 0 Then Exit Function

        ReDim ArrRange(1, 0)

        For i = 0 To CboDateRange.Items.Count - 1
            AryDateRange = Split(CboDateRange.Items(i).Text, "-")
            ' ReDim Preserve can only grow the last dimension, which is why items are stored as
            ' columns.
            ReDim Preserve ArrRange(1, i)
            ArrRange(0, i) = Format(CDate(AryDateRange(0)), "yyyy-MM-dd")
            ArrRange(1, i) = Format(CDate(AryDateRange(1)), "yyyy-MM-dd")
        Next

        Return ArrRange

    End Function
    ''' <summary>
    ''' Blocks on Result until the user consents in the browser, or until a stored token for
    ''' StrUserName is found in the data store folder and reused.
    ''' </summary>
    Function GetGoogleOathBroker(ByVal StrClientID As String, ByVal StrClientSecret As String, ByVal StrUserName As String, ByVal LStrScopes As List(Of String)) As BaseClientService.Initializer

        Dim UcCredential As UserCredential = GoogleWebAuthorizationBroker.AuthorizeAsync(New ClientSecrets() With {.ClientId = StrClientID, .ClientSecret = StrClientSecret}, LStrScopes, StrUserName, Threading.CancellationToken.None, New FileDataStore("C:\Temp\")).Result()
        Return New BaseClientService.Initializer With
           {
             .ApplicationName = "DAAPI_App",
             .HttpClientInitializer = UcCredential
           }


    End Function
    Function MailAdministator(StrMsg As String, Optional StrAttFileName As String = "") As Boolean
        'Declare variables
        Dim oApp As Microsoft.Office.Interop.Outlook.Application
        Dim oMail As Microsoft.Office.Interop.Outlook.MailItem

        MailAdministator = False

        Try
            ' The Windows user name is appended so the alert shows who hit the error. Any failure
            ' is ignored.
            StrMsg = StrMsg & vbCrLf & "User: " & Environment.UserName

            ' Sends through the local Outlook profile, so Outlook must be installed for this user.
            oApp = New Microsoft.Office.Interop.Outlook.Application
            oMail = oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
            oMail.Subject = "Attention DA Interface Error"
            oMail.To = "admin@company.example"
            oMail.Body = StrMsg

            oMail.Send()

        Catch ex As Exception
            'Do Nothing
        End Try

        Return MailAdministator
    End Function
    Function SendEMail(StrMsg As String, StrSendTo As String, Optional StrAttFileName As String = "") As Boolean

        'Overview: Send email with attachment 

        'Inputs: StrMsg        = Message to send
        '        StrSendTo     = Send to address
        '        StrAttFileName= Attachment File name

        'Outputs: SendEMail = Comments from procedure.

        'Declare variables
        Dim oApp As Microsoft.Office.Interop.Outlook.Application
        Dim oMail As Microsoft.Office.Interop.Outlook.MailItem

        SendEMail = False

        Try

            oApp = New Microsoft.Office.Interop.Outlook.Application
            oMail = oApp.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
            oMail.Subject = "ZenbeTor Report"
            oMail.To = StrSendTo
            oMail.Body = StrMsg
            ' An attachment is added only when a file name is given. A bad path throws, is caught
            ' below, and no mail is sent.
            If StrAttFileName <> "" Then
                oMail.Attachments.Add(StrAttFileName, Type.Missing, Type.Missing, Type.Missing)
            End If

            oMail.Send()

        Catch ex As Exception
            MsgBox("Error sending mail:" & vbCrLf & ex.Message & vbCrLf & ex.Source)
        End Try

        Return SendEMail
    End Function
    ''' <summary>
    ''' With "SELECT", fills and returns the query result. Any other value bulk-copies dsCopyTable
    ''' into the table named by strQuery and returns an empty table. On error an alert is mailed and
    ''' an empty or partial table is returned.
    ''' </summary>
    Function QueryDatabaseData(strQuery As String, ByVal strConnection As String, Optional ByVal strSQLCmdType As String = "SELECT", Optional ByVal dsCopyTable As DataTable = Nothing, Optional ByVal sqlParams As SqlClient.SqlParameter() = Nothing) As DataTable

        ' OVERVIEW: Query data from the database.
        ' PARAMETERS: ByVal strQuery As String
        '             ByVal strConnection As String
        '             ByVal strSQLCmdType As String
        '             ByVal dsCopyTable As DataTable
        '             ByVal sqlParams As SqlClient.SqlParameter(), the values of the query's @ names
        ' RETURNS: DataTable
        ' VERSION HISTORY:
        '   1.0 - 04/17/2013: Initial version.

        Dim dtQueryData As New DataTable

        Try

            Dim sdaRunData As New SqlClient.SqlDataAdapter
            Using objConnection As New SqlClient.SqlConnection(strConnection)

                If strSQLCmdType = "SELECT" Then
                    sdaRunData.SelectCommand = New SqlClient.SqlCommand(strQuery, objConnection)
                    ' 1200 seconds, which is 20 minutes.
                    sdaRunData.SelectCommand.CommandTimeout = 1200
                    If sqlParams IsNot Nothing Then sdaRunData.SelectCommand.Parameters.AddRange(sqlParams)
                    sdaRunData.Fill(dtQueryData)
                Else
                    ' Bulk copy opens its own connection from the string, so objConnection is not
                    ' used in this mode.
                    Dim sbCopy As New SqlClient.SqlBulkCopy(strConnection)
                    sbCopy.DestinationTableName = strQuery
                    sbCopy.WriteToServer(dsCopyTable)
                End If

            End Using
            sdaRunData.Dispose()

        Catch ex As Exception
            SendSMTPMail("Critical Error: " & vbCrLf & ex.Message & vbCrLf & ex.Source & vbCrLf & strQuery)
        End Try

        Return dtQueryData

    End Function
    ''' <summary>
    ''' Uses _StrWEBSQLCon. Returns a reader over a connection that is still open, so the caller
    ''' reads the rows. Exceptions are not caught here.
    ''' </summary>
    Function QueryMySQLData(strQueryData As String) As MySqlDataReader

        ' OVERVIEW: Run a query against a MySQL database.
        ' PARAMETERS: ByVal strQueryData As String
        ' RETURNS: MySqlDataReader
        ' VERSION HISTORY:
        '   1.0 - 08/19/2015: Initial version.

        Dim objConnection As New MySqlConnection
        Dim objCommand As New MySqlCommand

        objConnection.ConnectionString = _StrWEBSQLCon
        objConnection.Open()
        objCommand.Connection = objConnection
        objCommand.CommandText = strQueryData

        Return objCommand.ExecuteReader(CommandBehavior.CloseConnection)

    End Function
    ''' <summary>
    ''' Only nodes directly in this collection are visited, not their children. For example, checked
    ''' A and C give "A,C", and no checked node gives "".
    ''' </summary>
    Function GetNodesToString(ByVal NodSelected As NTreeNodeCollection) As String

        'Overview: Get Tree node checked values converted to a string

        'Inputs: NodSelected = Node collection object to check

        'Outputs: GetNodesToString = String of node values separated by commas 

        'Declare variables
        Dim StrReturn As String = ""
        Dim intNodCount As Integer = 0
        Dim i As Integer

        'Loop through node collection and build string
        For i = 0 To NodSelected.Count - 1
            If NodSelected.Item(i).CheckState = ItemCheckState.Checked Then
                StrReturn = StrReturn & NodSelected.Item(i).Text & ","
                intNodCount += 1
            End If
        Next i

        'Remove last comma
        If StrReturn <> "" Then StrReturn = StrReturn.Substring(0, Len(StrReturn) - 1)

        Return StrReturn

    End Function
    ''' <summary>
    ''' AStrArray2 must be at least as long as AStrArray1, or indexing throws. Output is 2 x N, the
    ''' same shape as GetDateRange.
    ''' </summary>
    Function Create2DArray(AStrArray1() As String, AStrArray2() As String) As Object

        'Overview: Load value arrays to 2D array

        'Inputs: AStrArray1 = Values for the first row
        '        AStrArray2 = Values for the second row

        'Outputs: Create2DArray = 2D array of both value arrays

        'Dimension and load arrays
        Dim i As Integer
        Dim AStrValue(1, 0) As String

        For i = 0 To AStrArray1.Length - 1
            ReDim Preserve AStrValue(1, i)
            AStrValue(0, i) = AStrArray1(i)
            AStrValue(1, i) = AStrArray2(i)
        Next i

        Create2DArray = AStrValue

    End Function
    ''' <summary>
    ''' Replaces each {DR|fmt}, {DT|fmt} or {D|fmt} token and then prepends StrDirectory, which must
    ''' end with a separator. StrFileName is ByRef, so the caller's copy also ends up stamped, but
    ''' without the folder.
    ''' </summary>
    Function SetFilenameStamp(ByRef StrFileName As String, StrDirectory As String, Optional ByVal CboDateRange As NComboBox = Nothing) As String

        Dim StrCurrentDatestamp As String
        Dim StrFormat As String
        Dim AryDateRange As Array
        Dim DteMinDate As Date
        Dim DteMaxDate As Date
        Dim i As Integer

        ' Every "{" must open a closed token of these three kinds, because the loop runs until no
        ' "{" remains.
        While InStr(StrFileName, "{") <> 0
            ' InStr is 1-based and Substring is 0-based. This takes the text from the first "{"
            ' through the first "}".
            StrCurrentDatestamp = StrFileName.Substring(InStr(StrFileName, "{") - 1, InStr(StrFileName, "}") - InStr(StrFileName, "{") + 1)

            ' "{DR" and "{DT" are tested before "{D", which also matches them.
            If InStr(StrCurrentDatestamp, "{DR") <> 0 Then
                '{DR|yyyy-MM-dd}
                StrFormat = Replace(Replace(StrCurrentDatestamp, "{DR|", ""), "}", "")
                ' CboDateRange must hold at least one range when a {DR token is present.
                AryDateRange = ModFunc.GetDateRange(CboDateRange)

                ' These are sentinels that any real range narrows.
                DteMinDate = "01/01/2200"
                DteMaxDate = "01/01/1900"

                For i = 0 To AryDateRange.GetUpperBound(1)
                    If DteMinDate > CDate(AryDateRange(0, i)) Then DteMinDate = AryDateRange(0, i)
                    If DteMaxDate < CDate(AryDateRange(1, i)) Then DteMaxDate = AryDateRange(1, i)
                Next
                ' For example, ranges 2016-01-04..2016-01-10 and 2016-01-11..2016-01-17 with
                ' yyyyMMdd give "20160104_20160117".
                StrFileName = Replace(StrFileName, StrCurrentDatestamp, Format(DteMinDate, StrFormat) & "_" & Format(DteMaxDate, StrFormat))
            ElseIf InStr(StrCurrentDatestamp, "{DT") <> 0 Then
                '{DT|yyyyMMdd}
                StrFormat = Replace(Replace(StrCurrentDatestamp, "{DT|", ""), "}", "")
                StrFileName = Replace(StrFileName, StrCurrentDatestamp, Format(Now(), StrFormat))
            ElseIf InStr(StrCurrentDatestamp, "{D") <> 0 Then
                '{D|ddMMyy}
                StrFormat = Replace(Replace(StrCurrentDatestamp, "{D|", ""), "}", "")
                StrFileName = Replace(StrFileName, StrCurrentDatestamp, Format(Now(), StrFormat))
            End If
        End While

        Return StrFileName.Insert(0, StrDirectory)

    End Function
    ''' <summary>
    ''' The process must be started with standard output and error redirected.
    ''' </summary>
    Function ReadProcessDetail(ObjProcess As Process) As String

        'Overview: Return complete process string depending on its completion

        'Inputs: ObjProcess = Process object

        'Outputs: ReadProcessDetail = Output string

        'Declare variables
        Dim StrReturn As String = "Process Complete"
        Dim StrOutputString As String
        Dim StrErrorString As String

        'Get process error or output string
        ' Standard error is read alongside, so a child that fills it is never left waiting.
        Dim TskErrorString = ObjProcess.StandardError.ReadToEndAsync()
        StrOutputString = ObjProcess.StandardOutput.ReadToEnd()
        StrErrorString = TskErrorString.Result

        If ObjProcess.HasExited = True Then
            ' Any error text takes priority over the output.
            If StrErrorString <> "" Then
                'Process end with error; return error string
                StrReturn = StrErrorString
            ElseIf InStr(StrOutputString, "Complete") = 0 And InStr(StrOutputString, "Uploaded") = 0 And InStr(StrOutputString, "Completed") = 0 Then
                'Process end with no output string; return output string 
                StrReturn = StrOutputString
            Else
                StrReturn = StrOutputString
            End If
        Else
            ' Waits for exit, then returns "Process Complete" without the captured output.
            Do While ObjProcess.HasExited <> True
            Loop
        End If

        Return StrReturn

    End Function
    ''' <summary>
    ''' Returns False on a send failure instead of throwing. The body is sent as HTML, so line
    ''' breaks in StrMsg do not render as breaks.
    ''' </summary>
    Function SendSMTPMail(StrMsg As String, Optional StrSubj As String = "Attention DA Interface Error", Optional StrTo As String = "admin@company.example", Optional StrFrom As String = "sender@company.example") As Boolean

        ' OVERVIEW: Send a message through SMTP e-mail. 
        ' PARAMETERS: ByVal StrMsg As String
        ' RETURNS: Boolean
        ' VERSION HISTORY:
        '   1.0 - 02/25/2015: Initial version.
        '   1.1 - 01/13/2016: Added default to address and from address.
        '   1.2 - 02/19/2016: Updated to catch errors and return success boolean.

        Dim BolMailResult As Boolean = True
        Dim objSMTPClient As New System.Net.Mail.SmtpClient()
        Dim objMessage As New System.Net.Mail.MailMessage()

        objSMTPClient.Credentials = New System.Net.NetworkCredential("sender@company.example", "YOUR_SMTP_PASSWORD", "company.example")
        objSMTPClient.Port = My.Settings.SmtpPort
        objSMTPClient.EnableSsl = True
        objSMTPClient.Host = My.Settings.SmtpHost
        objSMTPClient.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network

        objMessage = New System.Net.Mail.MailMessage()
        ' An invalid address throws here, outside the Try, and reaches the caller.
        objMessage.From = New System.Net.Mail.MailAddress(StrFrom)

        ' StrTo may hold several addresses separated by commas.
        objMessage.To.Add(StrTo)
        objMessage.Subject = StrSubj
        objMessage.IsBodyHtml = True
        objMessage.Body = StrMsg

        Try
            objSMTPClient.Send(objMessage)
            objSMTPClient.Dispose()
            objMessage.Dispose()
        Catch ex As Exception
            BolMailResult = False
        End Try

        Return BolMailResult

    End Function
End Module
