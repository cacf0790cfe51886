Imports norneVik
Imports pelnodexModCommon
Imports Xunit

''' <summary>frmMain: the consent list and the patient's saved forms, as the host opens it.</summary>
Public Class MainTests

    Public Sub New()
        ResetDb()
    End Sub

    <Fact>
    Public Sub OpensTheFormsOpenToTheUserAndThePatientsSavedFormsNewestFirstFromEitherStart()
        ' C001 is open to every user, C002 lists only the nurse in its users field, and C003 has
        ' kind 결과지 instead of the default 동의서, so the doctor's consent list expects only C001.
        AddForm("C001", "수술 동의서")
        AddForm("C002", "간호사 전용", users:="nurse")
        AddForm("C003", "검사 결과지", kind:="결과지")
        ' Saved three days ago, yesterday and two days ahead; the history expects yesterday then
        ' three days ago, so the future date is left out and the rest run newest first.
        For Each saved In {Ymd(-3), Ymd(-1), Ymd(2)}
            Sql("INSERT INTO emrchartforms (ecf_chart, ecf_ymd, ecf_mrfcode, ecf_mrfname) VALUES ('00000001', @p0, 'C001', '수술 동의서')", saved)
        Next
        Dim codes As String() = Nothing, history As String() = Nothing, title = "", chart = ""
        ' Registered before Run because the start call blocks in the modal screen; the step reads
        ' the lists and closes the form so Run can return.
        OnShown(Of frmMain)(Sub(f)
                                codes = Find(Of userList)(f, "uList").Controls.Find("lblTitle", True).Select(Function(l) l.Text).ToArray()
                                history = Find(Of userList)(f, "uList_his").Controls.Find("lblYmd", True).Select(Function(l) l.Text).ToArray()
                                title = Find(Of userTitle)(f, "UserTitle1").Title
                                chart = Find(Of Control)(f, "lblChart").Text
                                f.Close()
                            End Sub)
        Run(Sub() Call New MainForm(Doctor, "00000001", Ymd()).Show())
        Dim nurseCodes As String() = Nothing
        OnShown(Of frmMain)(Sub(f)
                                nurseCodes = Find(Of userList)(f, "uList").Controls.Find("lblTitle", True).Select(Function(l) l.Text).ToArray()
                                f.Close()
                            End Sub)
        ' The second start opens the same screen for the nurse, whose list adds C002.
        Run(Sub() Call New clsSurface().AgreementLoad(Nurse))

        Assert.Equal({"C001"}, codes)
        Assert.Equal({"C001", "C002"}, nurseCodes)
        Assert.Equal({Ymd(-1), Ymd(-3)}.Select(Function(d) modCommon.sFormat(d, "0000년 00월 00일")), history)
        Assert.Equal("동의서", title)
        Assert.Equal("00000001", chart)
    End Sub

End Class
