Imports System.Net.Mail
Imports BRILATIA.ModSubMain
Imports System.Math
Imports Renci.SshNet
Imports Renci.SshNet.Common
Imports Renci.SshNet.Sftp
Imports Google.Cloud.BigQuery.V2
Imports System.IO
Imports Y2k12
Imports MySqlConnector
Imports Nevron.Presentation.Html
Imports Nevron.UI.WinForm.Controls
Imports Google.Protobuf.WellKnownTypes
Imports Nevron.UI.WinForm.Docking
Imports Nevron.Data
Imports System.Web
Imports System.Security.Cryptography

Partial Public Class FrmFile
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private Sub ImportPostRtgFile()
        If ClstSelectedFiles.Length <> 0 Then
            Dim LstDemo As DataTable
            Dim StrValues As String
            Dim strRatImp As String = "_rat"
            Dim Addstr As String = " numeric(18,2)"
            Dim prevdate As String = ""
            Dim StrInsert As String
            Dim fldAliasName As String
            LstDemo = QueryDatabaseData("SELECT * FROM progdemo_stations", _CONSTR_PROD, "SELECT", Nothing)
            Dim LstCoreStation = QueryDatabaseData("SELECT cstation,cmedia,cmarket FROM station", _StrCORESQLCon, "SELECT", Nothing)
            For dti As Integer = 0 To ClstSelectedFiles.Length - 1
                Dim rtgcols = QueryDatabaseData("SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'rtgimp'", _StrDADSQLCon, "SELECT", Nothing).Rows
                Dim lstrtg As New DataTable
                ReadFileToTable(ClstSelectedFiles(dti).ToString, lstrtg, 1, ",", False, 0, Nothing)
                Dim FileRows As DataRowCollection
                FileRows = lstrtg.Rows
                Dim colval As Object()
                colval = FileRows(2).ItemArray
                Dim newcol(0) As String
                Dim lsairtimes() As String
                If rtgcols.count - 4 <> lstrtg.Columns.Count - 1 Then
                    For j = rtgcols.count - 4 To lstrtg.Columns.Count - 1
                        fldAliasName = "[" & Replace(Trim(LCase(Replace(Replace(colval(j), "-", ""), "+", ""))) & strRatImp, "]", "]]") & "]" & Addstr
                        QueryDatabaseData("ALTER TABLE rtgimp ADD " & fldAliasName, _StrDADSQLCon, "SELECT", Nothing)
                        If strRatImp = "_rat" Then
                            strRatImp = "_imp"
                            Addstr = " numeric(18,0)"
                        Else
                            strRatImp = "_rat"
                            Addstr = " numeric(18,2)"
                        End If
                    Next
                End If
                strRatImp = "_rat"
                Addstr = " numeric(18,2)"

                StrInsert = "INSERT INTO rtgimp (cmedia,cmarket,stnname,cstation,bcdate,starttime,endtime,hh_rat,hh_imp"
                StrValues = " VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8"
                For j = 6 To (lstrtg.Columns.Count - 1)
                    StrInsert = StrInsert & ",[" & Replace(Trim(LCase(Replace(Replace(colval(j), "-", ""), "+", ""))) & strRatImp, "]", "]]") & "]"

                    StrValues = StrValues & ",@p" & Trim(j + 3)
                    ReDim newcol(j + 3)
                    If strRatImp = "_rat" Then
                        strRatImp = "_imp"
                    Else
                        strRatImp = "_rat"
                    End If
                Next

                StrInsert += ")"
                StrValues += ")"

                For i = 5 To FileRows.Count - 1
                    UpdateStatus("Processing File ", i, FileRows.Count)
                    If prevdate <> FileRows(i)(0).ToString Then
                        prevdate = FileRows(i)(0).ToString
                        QueryDatabaseData("DELETE FROM rtgimp WHERE bcdate = '" & Format(CDate(prevdate), "yyyy-MM-dd") & "'", _StrDADSQLCon, "SELECT", Nothing)
                    End If
                    Dim ArrDemoStation() As DataRow
                    newcol(2) = Trim(FileRows(i)(3).ToString)
                    newcol(4) = Format(CDate(FileRows(i)(0).ToString), "yyyy-MM-dd")
                    lsairtimes = Split(Trim(FileRows(i)(2).ToString), "-")
                    If InStr(lsairtimes(0), "PM") Then
                        lsairtimes(0) = Trim(Replace(lsairtimes(0), "PM", ""))
                        Dim starttime_hr As Double
                        Dim starttime_min As String

                        starttime_hr = Val(lsairtimes(0).Substring(0, 2))
                        starttime_min = (lsairtimes(0).Substring(3, 2))
                        If starttime_hr < 12.0 Then
                            starttime_hr = starttime_hr + 12.0
                        End If

                        lsairtimes(0) = Trim(starttime_hr) & starttime_min
                    Else
                        lsairtimes(0) = Format(CDate(Trim(lsairtimes(0))), "HHmm")

                    End If
                    newcol(5) = lsairtimes(0)
                    If InStr(lsairtimes(1), "PM") Then
                        lsairtimes(1) = Trim(Replace(lsairtimes(1), "PM", ""))
                        Dim endtime_hr As Double
                        Dim endtime_min As String
                        endtime_hr = Val(lsairtimes(1).Substring(0, 2))
                        endtime_min = (lsairtimes(1).Substring(3, 2))

                        If endtime_hr < 12.0 Then
                            endtime_hr = endtime_hr + 12.0
                        End If
                        lsairtimes(1) = Trim(endtime_hr) & endtime_min
                    Else
                        lsairtimes(1) = Format(CDate(Trim(lsairtimes(1))), "HHmm")
                    End If
                    newcol(6) = lsairtimes(1)

                    ArrDemoStation = LstDemo.Select("compstn = '" & Replace(Trim(FileRows(i)(3).ToString), "'", "''") & "'")


                    ' A station with no mapping, or one that CORE does not hold, is imported once as N\A.
                    For k = 0 To Max(ArrDemoStation.Count, 1) - 1

                        Dim ArrCoreStation() As DataRow = {}

                        If ArrDemoStation.Count Then ArrCoreStation = LstCoreStation.Select("cmedia = '" & "TV" & "'" & " AND cstation = '" & Replace(ArrDemoStation(k)("cstation").ToString, "'", "''") & "'")
                        If ArrCoreStation.Length <> 0 Then

                            newcol(0) = Trim(ArrCoreStation(0)("cmedia").ToString)
                            newcol(1) = Trim(ArrCoreStation(0)("cmarket").ToString)
                            newcol(3) = Trim(ArrCoreStation(0)("cstation").ToString)
                        Else

                            newcol(0) = "TV"
                            newcol(1) = "N\" & "A"
                            newcol(3) = "N\" & "A"

                        End If

                        For l = 4 To lstrtg.Columns.Count - 1
                            newcol(l + 3) = Trim(FileRows(i)(l).ToString)
                        Next
                        ' The file's values go in as parameters @p0, @p1, ... of the insert.
                        QueryDatabaseData(StrInsert & StrValues, _StrDADSQLCon, "SELECT", Nothing, newcol.Select(Function(StrVal, IntIdx) New SqlClient.SqlParameter("@p" & IntIdx, StrVal)).ToArray())
                    Next

                Next


            Next
        End If
        CmdProcess.Enabled = True
        UpdateStatus("", 0, 0)

    End Sub


End Class
