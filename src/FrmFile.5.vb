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
            Dim dgsasa As String
            Dim strRatImp As String = "_rat"
            Dim Addstr As String = " numeric(18,2)"
            Dim RatImpStr As String = ""
            Dim DateCol As String = ""
            Dim prevdate As String = ""
            Dim GoogStr As String
            Dim fldAliasName As String
            LstDemo = QueryDatabaseData("SELECT * FROM progdemo_stations", _CONSTR_PROD, "SELECT", Nothing)
            Dim LstCoreStation = QueryDatabaseData("SELECT cstation,cmedia,cmarket FROM station", _StrCORESQLCon, "SELECT", Nothing)
            For dti As Integer = 0 To ClstSelectedFiles.Length - 1
                Dim rtgcols = QueryDatabaseData("SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'rtgimp'", _StrDADSQLCon, "SELECT", Nothing).Rows
                Dim lstrtg As New DataTable
                ReadFileToTable(ClstSelectedFiles(dti).ToString, lstrtg, 1, ",", False, 0, Nothing)
                Dim ColumnName As DataRowCollection
                ColumnName = lstrtg.Rows
                Dim colval As Object()
                colval = ColumnName(2).ItemArray
                Dim newcol(0) As String
                Dim lsstarttime() As String
                If rtgcols.count - 4 <> lstrtg.Columns.Count - 1 Then
                    For j = rtgcols.count - 4 To lstrtg.Columns.Count - 1
                        fldAliasName = "[" & Replace(Trim(LCase(Replace(Replace(colval(j), "-", ""), "+", ""))) & strRatImp, "]", "]]") & "]" & Addstr
                        Dim usql = QueryDatabaseData("ALTER TABLE rtgimp ADD " & fldAliasName, _StrDADSQLCon, "SELECT", Nothing)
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

                GoogStr = "INSERT INTO rtgimp (cmedia,cmarket,stnname,cstation,bcdate,starttime,endtime,hh_rat,hh_imp"
                dgsasa = " VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8"
                For j = 6 To (lstrtg.Columns.Count - 1)
                    GoogStr = GoogStr & ",[" & Replace(Trim(LCase(Replace(Replace(colval(j), "-", ""), "+", ""))) & strRatImp, "]", "]]") & "]"

                    dgsasa = dgsasa & ",@p" & Trim(j + 3)
                    ReDim newcol(j + 3)
                    If strRatImp = "_rat" Then
                        strRatImp = "_imp"
                    Else
                        strRatImp = "_rat"
                    End If
                Next

                GoogStr += ")"
                dgsasa += ")"

                For i = 5 To ColumnName.Count - 1
                    UpdateStatus("Processing File ", i, ColumnName.Count)
                    If prevdate <> ColumnName(i)(0).ToString Then
                        prevdate = ColumnName(i)(0).ToString
                        Dim dsssds = QueryDatabaseData("DELETE FROM rtgimp WHERE bcdate = '" & Format(CDate(prevdate), "yyyy-MM-dd") & "'", _StrDADSQLCon, "SELECT", Nothing)
                    End If
                    Dim arrepg() As DataRow
                    newcol(2) = Trim(ColumnName(i)(3).ToString)
                    newcol(4) = Format(CDate(ColumnName(i)(0).ToString), "yyyy-MM-dd")
                    lsstarttime = Split(Trim(ColumnName(i)(2).ToString), "-")
                    If InStr(lsstarttime(0), "PM") Then
                        lsstarttime(0) = Trim(Replace(lsstarttime(0), "PM", ""))
                        Dim starttime_hr As Double
                        Dim starttime_min As String

                        starttime_hr = Val(lsstarttime(0).Substring(0, 2))
                        starttime_min = (lsstarttime(0).Substring(3, 2))
                        If starttime_hr < 12.0 Then
                            starttime_hr = starttime_hr + 12.0
                        End If

                        lsstarttime(0) = Trim(starttime_hr) & starttime_min
                    Else
                        lsstarttime(0) = Format(CDate(Trim(lsstarttime(0))), "HHmm")

                    End If
                    newcol(5) = lsstarttime(0)
                    If InStr(lsstarttime(1), "PM") Then
                        lsstarttime(1) = Trim(Replace(lsstarttime(1), "PM", ""))
                        Dim endtime_hr As Double
                        Dim endtime_min As String
                        endtime_hr = Val(lsstarttime(1).Substring(0, 2))
                        endtime_min = (lsstarttime(1).Substring(3, 2))

                        If endtime_hr < 12.0 Then
                            endtime_hr = endtime_hr + 12.0
                        End If
                        lsstarttime(1) = Trim(endtime_hr) & endtime_min
                    Else
                        lsstarttime(1) = Format(CDate(Trim(lsstarttime(1))), "HHmm")
                    End If
                    newcol(6) = lsstarttime(1)

                    arrepg = LstDemo.Select("compstn = '" & Replace(Trim(ColumnName(i)(3).ToString), "'", "''") & "'")


                    ' A station with no mapping, or one that CORE does not hold, is imported once as N\A.
                    For k = 0 To Max(arrepg.Count, 1) - 1

                        Dim ArrCoreStation() As DataRow = {}

                        If arrepg.Count Then ArrCoreStation = LstCoreStation.Select("cmedia = '" & "TV" & "'" & " AND cstation = '" & Replace(arrepg(k)("cstation").ToString, "'", "''") & "'")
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
                            newcol(l + 3) = Trim(ColumnName(i)(l).ToString)
                        Next
                        ' The file's values go in as parameters @p0, @p1, ... of the insert.
                        Dim res = QueryDatabaseData(GoogStr & dgsasa, _StrDADSQLCon, "SELECT", Nothing, newcol.Select(Function(StrVal, IntIdx) New SqlClient.SqlParameter("@p" & IntIdx, StrVal)).ToArray())
                    Next

                Next


            Next
        End If
        CmdProcess.Enabled = True
        UpdateStatus("", 0, 0)

    End Sub


End Class
