' Stand-in for the EMR maker's framework (not available here): table readers. Where fragments handed in by callers
' (starting with AND, or ORDER BY / LIMIT) are appended after WHERE 1=1 as given; values of ours go in as parameters.
Imports FarPoint.Win.Spread

Namespace pelnodexModCommon
    Public Class EMRChartFormsData
        Private Const Keys = "ecf_auto, ecf_user, ecf_chart, ecf_ymd, ecf_mrfcode, ecf_yeonno, ecf_etc4"

        ' Saved forms; auto 0 and Nothing filters are left out. limit > 0 adds LIMIT.
        Public Shared Function GetList(auto As Long, Optional user As Object = Nothing, Optional chart As Object = Nothing,
                Optional ymd As Object = Nothing, Optional mrfCode As Object = Nothing, Optional yeonNo As Object = Nothing,
                Optional etc4 As Object = Nothing, Optional fields As String = "*", Optional where As String = "",
                Optional distinct As Boolean = False, Optional limit As Long = 0) As List(Of EMRChartFormsModel)
            Dim ps As New List(Of Object)
            Dim c = Db.Cond(ps, Keys, If(auto = 0, Nothing, CObj(auto)), user, chart, ymd, mrfCode, yeonNo, etc4)
            Dim sql = $"SELECT {If(distinct, "DISTINCT ", "")}{fields} FROM emrchartforms WHERE 1=1{c} {where}{If(limit > 0, " LIMIT " & limit, "")}"
            Return Db.Query(sql, ps.ToArray()).Rows.Cast(Of DataRow).Select(AddressOf EMRChartFormsModel.From).ToList()
        End Function

        ' The model of auto (Auto 0 when there is none).
        Public Shared Function GetModel(auto As Double, Optional user As Object = Nothing, Optional chart As Object = Nothing,
                Optional ymd As Object = Nothing, Optional mrfCode As Object = Nothing, Optional yeonNo As Object = Nothing,
                Optional etc4 As Object = Nothing, Optional fields As String = "*", Optional where As String = "",
                Optional distinct As Boolean = False, Optional limit As Long = 0) As EMRChartFormsModel
            Return GetList(auto, user, chart, ymd, mrfCode, yeonNo, etc4, fields, where, distinct, limit).FirstOrDefault()
        End Function

        ' The auto of the (latest) record for chart, ymd and form; 0 when there is none. ecf gets its model.
        Public Shared Function GetAuto(user As Object, chart As String, ymd As String, mrfCode As String, yeonNo As Object,
                etc4 As Object, ByRef ecf As EMRChartFormsModel) As Double
            ecf = GetModel(0, user, If(chart, ""), If(ymd, ""), If(mrfCode, ""), yeonNo, etc4, "*", "ORDER BY ecf_auto DESC", False, 1)
            Return ecf.Auto
        End Function
    End Class

    ' Page rows of a saved form in its per-form table emrf<code>.
    Public Class EMRF_Data
        Public Shared Function GetList(mrfCode As String, ecfAuto As Double, auto As Double, chart As Object, fields As String,
                where As String, distinct As Boolean, limit As Object) As List(Of EMRF_Model)
            Dim ps As New List(Of Object)
            Dim c = Db.Cond(ps, "emrf_ecfauto, emrf_auto, emrf_chart", If(ecfAuto = 0, Nothing, CObj(ecfAuto)),
                If(auto = 0, Nothing, CObj(auto)), chart)
            Dim sql = $"SELECT {If(distinct, "DISTINCT ", "")}{fields} FROM {Tbl("emrf" & mrfCode)} WHERE 1=1{c} {where}{If(Val(limit) > 0, " LIMIT " & Val(limit), "")}"
            Return Db.Query(sql, ps.ToArray()).Rows.Cast(Of DataRow).Select(Function(r) New EMRF_Model With {
                .auto = Val(Db.Field(r, "emrf_auto")), .ecfAuto = Val(Db.Field(r, "emrf_ecfauto")), .chart = Db.Field(r, "emrf_chart"),
                .ymd = Db.Field(r, "emrf_ymd"), .dup = Val(Db.Field(r, "emrf_dup")), .etc1 = Db.Field(r, "emrf_etc1"),
                .etc2 = Db.Field(r, "emrf_etc2"), .user = Db.Field(r, "emrf_user"), .xml = Db.Field(r, "emrf_xml"),
                .file = Db.Bytes(r, "emrf_file"), .image = Db.Bytes(r, "emrf_image")}).ToList()
        End Function
    End Class

    Public Class MRFormData
        Public Shared Function GetModel(mrfCode As String, Optional fields As String = "*", Optional where As String = "") As MRFormModel
            Dim t = Db.Query($"SELECT {fields} FROM mrform WHERE mrf_code = @p0 {where}", mrfCode)
            If t.Rows.Count = 0 Then Return New MRFormModel
            Dim r = t.Rows(0)
            Return New MRFormModel With {.hasData = True, .code = mrfCode, .name = Db.Field(r, "mrf_name"), .kind = Db.Field(r, "mrf_kind"),
                .etc3 = Db.Field(r, "mrf_etc3"), .users = Db.Field(r, "mrf_users"), .xml = Db.Field(r, "mrf_xml"), .file = Db.Bytes(r, "mrf_file")}
        End Function
    End Class

    Public Class MrAttrData
        Public Shared Function GetModel(code As String) As MrAttrModel
            Dim t = Db.Query("SELECT * FROM mrattr WHERE mrattr_code = @p0", code)
            If t.Rows.Count = 0 Then Return New MrAttrModel
            Return New MrAttrModel With {.code = code, .name = Db.Field(t.Rows(0), "mrattr_name"), .type = Db.Field(t.Rows(0), "mrattr_type")}
        End Function

        ' The attribute whose code is the Tag of the active sheet's cell.
        Public Shared Function GetModelFromSpreadTag(spread As FpSpread, row As Integer, col As Integer) As MrAttrModel
            If row < 0 OrElse col < 0 Then Return New MrAttrModel
            Dim tag = $"{spread.ActiveSheet.Cells(row, col).Tag}"
            Return If(tag = "", New MrAttrModel, GetModel(tag))
        End Function
    End Class

    Public Class MrattrsitemData
        Public Shared Function GetModel(fields As String, where As String) As MrattrsitemModel
            Dim t = Db.Query($"SELECT {fields} FROM mrattrsitem WHERE 1=1 {where}")
            If t.Rows.Count = 0 Then Return New MrattrsitemModel
            Return New MrattrsitemModel With {.code = Db.Field(t.Rows(0), "mrai_code"), .item = Db.Field(t.Rows(0), "mrai_item")}
        End Function
    End Class

    Public Class MrsoData
        ' The promise codes of a form code and cell attribute, by code.
        Public Shared Function GetList(mrfCode As String, attrCode As String) As List(Of MrsoModel)
            Return Db.Query("SELECT mrso_code, mrso_text FROM mrso WHERE mrso_mrfcode = @p0 AND mrso_attrcode = @p1 ORDER BY mrso_code, mrso_auto",
                mrfCode, attrCode).Rows.Cast(Of DataRow).Select(Function(r) New MrsoModel With {
                .code = Db.Field(r, "mrso_code"), .text = Db.Field(r, "mrso_text")}).ToList()
        End Function
    End Class

    Public Class WjData
        ' Patients; chart (when not Nothing) filters on wj_chart.
        Public Shared Function GetList(chart As Object, fields As String, where As String, distinct As Boolean) As List(Of WjModel)
            Dim ps As New List(Of Object)
            Dim c = Db.Cond(ps, "wj_chart", chart)
            Return Db.Query($"SELECT {If(distinct, "DISTINCT ", "")}{fields} FROM wj WHERE 1=1{c} {where}", ps.ToArray()).Rows.Cast(Of DataRow).Select(
                Function(r) New WjModel With {.chart = Db.Field(r, "wj_chart"), .suname = Db.Field(r, "wj_suname"),
                .jinchal = Db.Field(r, "wj_jinchal"), .sex = Db.Field(r, "wj_sex"), .birthday = Db.Field(r, "wj_birthday"), .tel = Db.Field(r, "wj_tel"),
                .hptel = Db.Field(r, "wj_hptel"), .saup = Db.Field(r, "wj_saup"), .weibgu = Db.Field(r, "wj_weibgu")}).ToList()
        End Function
    End Class

    Public Class BhData
        ' The last visit of chart up to ymd.
        Public Shared Function GetModel_LastYmd(chart As String, ymd As String, Optional fields As String = "*") As BhModel
            Dim t = Db.Query($"SELECT {fields} FROM bh WHERE bh_chart = @p0 AND bh_ymd <= @p1 ORDER BY bh_ymd DESC, bh_auto DESC LIMIT 1", chart, ymd)
            If t.Rows.Count = 0 Then Return New BhModel
            Dim r = t.Rows(0)
            Return New BhModel With {.chart = Db.Field(r, "bh_chart"), .ymd = Db.Field(r, "bh_ymd"), .yuhyung = Db.Field(r, "bh_yuhyung"), .jinchal = Db.Field(r, "bh_jinchal")}
        End Function
    End Class

    Public Class clsWj
        ' The patient at ymd: last visit's yuhyung and room (the patient's room when the visit has none), age at ymd.
        Public Shared Function GetChartInfoModel(chart As String, ymd As String) As ChartInfoModel
            Dim w = WjData.GetList(If(chart, ""), "*", "", False).FirstOrDefault()
            Dim v = BhData.GetModel_LastYmd(chart, ymd)
            Return New ChartInfoModel With {.chart = chart, .saup = w.saup, .suName = w.suname, .weibgu = w.weibgu, .sex = w.sex,
                .birthday = w.birthday, .age = AgeCalculate(ymd, w.birthday), .yuhyung = v.yuhyung,
                .jinchal = If(v.jinchal <> "", v.jinchal, w.jinchal)}
        End Function
    End Class
End Namespace
