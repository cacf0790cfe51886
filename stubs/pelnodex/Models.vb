' Stand-in for the EMR maker's framework (not available here): the row models. A lookup without a row gives an empty model.
Namespace pelnodexModCommon
    ' A saved form (emrchartforms) with the patient data the screens show.
    Public Structure EMRChartFormsModel
        Public Auto As Double
        Public Chart, Ymd, Saup, Suname, Yuhyung, Jinchal, Weibgu, Sex, Nai As String
        Public mrfCode, mrfName, Etc3, Etc4, Xml, YeonNO, complete, User As String
        Public AllowCellOverFlow, imageExists As Boolean

        Friend Shared Function From(r As DataRow) As EMRChartFormsModel
            Return New EMRChartFormsModel With {.Auto = Val(Db.Field(r, "ecf_auto")), .Chart = Db.Field(r, "ecf_chart"),
                .Ymd = Db.Field(r, "ecf_ymd"), .mrfCode = Db.Field(r, "ecf_mrfcode"), .mrfName = Db.Field(r, "ecf_mrfname"),
                .YeonNO = Db.Field(r, "ecf_yeonno"), .Etc3 = Db.Field(r, "ecf_etc3"), .Etc4 = Db.Field(r, "ecf_etc4"),
                .complete = .Etc4, .User = Db.Field(r, "ecf_user")}
        End Function
    End Structure

    ' A form (mrform); hasData is False when no row was found.
    Public Structure MRFormModel
        Public hasData As Boolean
        Public code, name, kind, etc3, users, xml As String
        Public file As Byte()
    End Structure

    ' A page row of emrf<code>: etc1 = yeonno, file = sheet file, image = GZip'd PNG.
    Public Structure EMRF_Model
        Public auto, ecfAuto As Double
        Public dup As Integer
        Public chart, ymd, etc1, etc2, user, xml As String
        Public file, image As Byte()
    End Structure

    Public Structure MrAttrModel
        Public code, name, type As String
    End Structure

    Public Structure MrattrsitemModel
        Public code, item As String
    End Structure

    Public Structure WjModel
        Public chart, suname, jinchal, sex, birthday, tel, hptel, saup, weibgu As String
    End Structure

    Public Structure BhModel
        Public chart, ymd, yuhyung, jinchal As String
    End Structure

    ' A patient at a date: visit's yuhyung and room (else the patient's room), age as "42세".
    Public Structure ChartInfoModel
        Public chart, saup, suName, yuhyung, jinchal, weibgu, sex, birthday, age As String
    End Structure

    ' A promise code of a form code and cell attribute.
    Public Structure MrsoModel
        Public code, text As String
    End Structure
End Namespace
