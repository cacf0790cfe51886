' Stand-in for the EMR maker's framework (not available here): loading, filling, saving and deleting consent forms.
Imports System.Drawing.Imaging
Imports System.IO
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexModCommon
    Public Class EMRFormData
        Public Structure EMRFormModel
            Public mrfCode, mrfName As String
        End Structure

        ' The forms open to userId (mrf_users lists it, or is empty), by code; ymd is the day asked for.
        Public Shared Function GetMrFormList(ymd As String, userId As String, Optional where As String = "") As List(Of EMRFormModel)
            Return Db.Query($"SELECT mrf_code, mrf_name FROM mrform WHERE (IFNULL(mrf_users, '') = '' OR FIND_IN_SET(@p0, REPLACE(mrf_users, ' ', ''))) {where} ORDER BY mrf_code",
                If(userId, "")).Rows.Cast(Of DataRow).Select(Function(r) New EMRFormModel With {
                .mrfCode = Db.Field(r, "mrf_code"), .mrfName = Db.Field(r, "mrf_name")}).ToList()
        End Function

        Private Shared Function TempFile(bytes As Byte(), name As String) As String
            If bytes Is Nothing OrElse bytes.Length = 0 Then Return ""
            Dim path = IO.Path.Combine(IO.Path.GetTempPath(), $"pelnodex_{name}_{Guid.NewGuid():N}")
            File.WriteAllBytes(path, bytes)
            Return path
        End Function

        ' Writes a stored sheet file to a temporary file: its path, "" when nothing is stored.
        Public Shared Function FssFileCreate(file As Byte(), mrfCode As String, etc3 As String) As String
            Return TempFile(file, Tbl(mrfCode).Trim("`"c) & ".ss")
        End Function

        Public Shared Function XmlFileCreate(mrfCode As String, xml As String) As String
            Return TempFile(If(xml = "", Nothing, Text.Encoding.UTF8.GetBytes(xml)), Tbl(mrfCode).Trim("`"c) & ".xml")
        End Function

        Public Shared Sub LoadFssFile(spread As FpSpread, path As String, allowCellOverflow As Boolean)
            If path <> "" AndAlso File.Exists(path) Then spread.Open(path)
            spread.AllowCellOverflow = allowCellOverflow
        End Sub

        Public Shared Sub DeleteFiles(ParamArray paths As String())
            For Each p In paths
                If p <> "" AndAlso File.Exists(p) Then File.Delete(p)
            Next
        End Sub

        ' The patient's name, sex and age at ecf.Ymd.
        Public Shared Sub SetEMRChartFormModel_Injuk(ByRef ecf As EMRChartFormsModel)
            Dim w = WjData.GetList(If(ecf.Chart, ""), "*", "", False).FirstOrDefault()
            ecf.Suname = w.suname
            ecf.Sex = w.sex
            ecf.Nai = AgeCalculate(ecf.Ymd, w.birthday)
        End Sub

        ' The yuhyung and room of the patient's visit at ecf.Ymd (the last one up to it).
        Public Shared Sub SetEMRChartFormModel_It(ByRef ecf As EMRChartFormsModel)
            Dim info = clsWj.GetChartInfoModel(ecf.Chart, ecf.Ymd)
            ecf.Yuhyung = info.yuhyung
            ecf.Jinchal = info.jinchal
        End Sub

        Public Class HTML
            ' Fills every cell whose attribute (Tag = mrattr code) names a patient field with that field of ecf.
            Public Shared Sub LoadXmlFile(ecf As EMRChartFormsModel, xmlPath As String, mrfCode As String, spread As FpSpread,
                    mode As String, user As userRecord, startRow As Integer, fill As Boolean, a As Object, jinchal As String,
                    ymd As String, b As Object)
                If Not fill Then Return
                Dim names = Db.Query("SELECT mrattr_code, mrattr_name FROM mrattr").Rows.Cast(Of DataRow).ToDictionary(
                    Function(r) Db.Field(r, "mrattr_code"), Function(r) LCase(Db.Field(r, "mrattr_name")), StringComparer.OrdinalIgnoreCase)
                For i = 0 To spread.Sheets.Count - 1
                    Dim sv = spread.Sheets(i)
                    For r = startRow To sv.RowCount - 1
                        For c = 0 To sv.ColumnCount - 1
                            Dim cell = sv.Cells(r, c), name = ""
                            If cell.Tag Is Nothing OrElse Not names.TryGetValue($"{cell.Tag}", name) Then Continue For
                            Select Case name
                                Case "chart", "차트번호" : cell.Value = ecf.Chart
                                Case "suname", "name", "성명", "이름", "수진자명" : cell.Value = ecf.Suname
                                Case "sex", "성별" : cell.Value = ecf.Sex
                                Case "age", "nai", "나이" : cell.Value = ecf.Nai
                                Case "ymd", "date", "일자", "작성일" : cell.Value = sFormat(ymd, "0000-00-00")
                                Case "jinchal", "진료실" : cell.Value = jinchalMyungSeek2(jinchal, ymd, "", "", "", "")
                                Case "yuhyung", "유형" : cell.Value = CodeMyungSeek("유형", ecf.Yuhyung, False, "", False)
                                Case "user", "작성자" : cell.Value = If(user.Name <> "", user.Name, user.ID)
                            End Select
                        Next
                    Next
                Next
            End Sub

            ' The next sequence number of that form on that date.
            Public Shared Function GetMaxYeonNO(ymd As String, mrfCode As String) As Integer
                Return CInt(Db.Scalar("SELECT IFNULL(MAX(ecf_yeonno), 0) + 1 FROM emrchartforms WHERE ecf_ymd = @p0 AND ecf_mrfcode = @p1", ymd, mrfCode))
            End Function

            Public Shared Sub SetEMRChartFormModel_MRFormSetting(ByRef ecf As EMRChartFormsModel, mrfCode As String)
                Dim m = MRFormData.GetModel(mrfCode, "mrf_name, mrf_etc3")
                If Not m.hasData Then Return
                ecf.mrfCode = mrfCode
                ecf.mrfName = m.name
                ecf.Etc3 = m.etc3
            End Sub

            Private Shared Function EnsureTables(mrfCode As String) As String
                TableCreate(myCon, New List(Of CreateTableRecord) From {New CreateTableRecord("emr", "emrf" & mrfCode, "emrform"),
                    New CreateTableRecord("emrlog", "emrflog" & mrfCode, "emrform")})
                Return Tbl("emrf" & mrfCode)
            End Function

            Private Shared Sub Log(con As MySqlConnection, ecf As EMRChartFormsModel, user As userRecord, action As String, file As Byte(), xml As String)
                Execute(con, $"INSERT INTO {Tbl("emrflog" & ecf.mrfCode)} (emrf_ecfauto, emrf_chart, emrf_ymd, emrf_etc1, emrf_etc2, emrf_user, emrf_file, emrf_xml) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
                    ecf.Auto, ecf.Chart, ecf.Ymd, ecf.YeonNO, action, user.ID, file, xml)
            End Sub

            ' Inserts or updates the emrchartforms row of chart, ymd and form (etc4 = ecf.complete), sets ecf.Auto, then
            ' replaces its emrf<code> rows: page 0 holds the sheet file and xml; one row per page image (GZip'd PNG).
            Public Shared Sub Save(spread As FpSpread, ByRef ecf As EMRChartFormsModel, ymd As String, user As userRecord,
                    writeLog As Boolean, images As Bitmap())
                ecf.Ymd = ymd
                If ecf.YeonNO = "" Then ecf.YeonNO = GetMaxYeonNO(ymd, ecf.mrfCode)
                Dim tmp = Path.GetTempFileName()
                spread.Save(tmp)
                Dim file = IO.File.ReadAllBytes(tmp)
                IO.File.Delete(tmp)
                Dim t = EnsureTables(ecf.mrfCode), found As EMRChartFormsModel = Nothing
                Dim auto = EMRChartFormsData.GetAuto(Nothing, ecf.Chart, ymd, ecf.mrfCode, Nothing, Nothing, found)
                Dim pages = If(images IsNot Nothing AndAlso images.Length > 0, images, {CType(Nothing, Bitmap)})
                Using con As New MySqlConnection(myCon)
                    con.Open()
                    Dim tr = con.BeginTransaction()
                    If auto = 0 Then
                        auto = Execute(con, "INSERT INTO emrchartforms (ecf_chart, ecf_ymd, ecf_mrfcode, ecf_mrfname, ecf_yeonno, ecf_etc3, ecf_etc4, ecf_user) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
                            ecf.Chart, ymd, ecf.mrfCode, ecf.mrfName, ecf.YeonNO, ecf.Etc3, ecf.complete, user.ID)
                    Else
                        Execute(con, "UPDATE emrchartforms SET ecf_mrfname = @p0, ecf_yeonno = @p1, ecf_etc3 = @p2, ecf_etc4 = @p3, ecf_user = @p4 WHERE ecf_auto = @p5",
                            ecf.mrfName, ecf.YeonNO, ecf.Etc3, ecf.complete, user.ID, auto)
                    End If
                    ecf.Auto = auto
                    ecf.Etc4 = ecf.complete
                    Execute(con, $"DELETE FROM {t} WHERE emrf_ecfauto = @p0", auto)
                    For i = 0 To pages.Length - 1
                        Execute(con, $"INSERT INTO {t} (emrf_ecfauto, emrf_chart, emrf_ymd, emrf_dup, emrf_etc1, emrf_user, emrf_file, emrf_xml, emrf_image) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)",
                            auto, ecf.Chart, ymd, i, ecf.YeonNO, user.ID, If(i = 0, file, Nothing), If(i = 0, ecf.Xml, Nothing), Png(pages(i)))
                    Next
                    If writeLog Then Log(con, ecf, user, "SAVE", file, ecf.Xml)
                    tr.Commit()
                End Using
            End Sub

            Private Shared Function Png(bmp As Bitmap) As Byte()
                If bmp Is Nothing Then Return Nothing
                Using ms As New MemoryStream()
                    bmp.Save(ms, ImageFormat.Png)
                    Return CompressByte_FromByte(ms.ToArray())
                End Using
            End Function

            ' Removes the saved form auto (its emrchartforms row and emrf<code> rows) and logs it; auto 0 (never saved) is left alone.
            Public Shared Sub Delete(mrfCode As String, user As userRecord, auto As Double)
                If auto = 0 Then Return
                Dim ecf = EMRChartFormsData.GetModel(auto)
                If ecf.Auto = 0 Then Return
                ecf.mrfCode = mrfCode
                Dim t = EnsureTables(mrfCode)
                Using con As New MySqlConnection(myCon)
                    con.Open()
                    Dim tr = con.BeginTransaction()
                    Execute(con, "DELETE FROM emrchartforms WHERE ecf_auto = @p0", auto)
                    Execute(con, $"DELETE FROM {t} WHERE emrf_ecfauto = @p0", auto)
                    Log(con, ecf, user, "DELETE", Nothing, Nothing)
                    tr.Commit()
                End Using
            End Sub
        End Class
    End Class
End Namespace
