' Lists the user's 동의서-kind forms and the selected chart's past entries, and opens the editor for
' one of them. DataLoad refreshes the patient info, then the form list, then the history, which
' filters on the codes the form list gathers. A TabletPC.PatientLoadDemon started with
' SettingManager.ComputerName can push a chart and form code, which switches to that chart and
' opens the editor dated today.
Imports pelnodexControls
Imports pelnodexModCommon
Imports pelnodexVarSetup.clsVarSetup

Public Class frmMain
    Implements IForm


    Private WithEvents tabletDemon As TabletPC.PatientLoadDemon

    Private mrfCodeList As New List(Of String) '현재 차트의 동의서 리스트
    Public Sub New()
        InitializeComponent()
        Navigate.FormAdd(Me)
        ' The working date defaults to today, and NavigateToAgreement overwrites it before each
        ' editor opens.
        ecfKey.Ymd = Date.Now.ToString("yyyyMMdd")


        DemonStart()
    End Sub

    Private Sub DemonStart()
        tabletDemon = New TabletPC.PatientLoadDemon(SettingManager.ComputerName)

    End Sub

    Private Sub ListLoad_Code()
        ' LockWindowUpdate stops the list from redrawing while it is refilled, and passing 0
        ' releases the lock.
        LockWindowUpdate(uList.Handle)
        uList.Clear()

        Dim readDay As Date = Date.Now
        For Each aRec As EMRFormData.EMRFormModel In EMRFormData.GetMrFormList(readDay.ToString("yyyyMMdd"), mUsrR.ID, "AND mrf_kind = '동의서'")
            mrfCodeList.Add(aRec.mrfCode)
            uList.Add(aRec.mrfCode, aRec.mrfName)
        Next
        LockWindowUpdate(0)

    End Sub

    Private Sub DataLoad() Implements IForm.DataLoad
        ' DataLoad is also reached through IForm from FormController and from list, chart and
        ' demon events, so a disposed form is skipped.
        If Me.IsDisposed Then Exit Sub

        u_info.SetData()

        ListLoad_Code()

        ListLoad_History()

    End Sub


    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Call DataLoad()
    End Sub

    Private Sub uList_ItemClicked(iv As userList.ItemValue) Handles uList.ItemClicked
        ' New entries need a selected chart and are always dated today.
        If ecfKey.Chart = "" Then
            CsMsg.Show("알림", "작성할 환자를 먼저 선택하세요.", "확인", Nothing, Nothing, 0)
            Exit Sub
        End If

        NavigateToAgreement(iv.key, Date.Now.ToString("yyyyMMdd"))

    End Sub


    Private Sub uList_his_ItemClicked(iv As userList.ItemValue) Handles uList_his.ItemClicked
        NavigateToAgreement(iv.key, iv.ymd)
    End Sub



    ''' <param name="ymd">지정되지않으면 오늘 작성</param>
    Private Sub NavigateToAgreement(mrfCode As String, Optional ymd As String = Nothing)
        ' In VB an empty string also equals Nothing, so both Nothing and "" select today's date.
        ecfKey.Ymd = If(ymd = Nothing, Date.Now.ToString("yyyyMMdd"), ymd)

        Navigate.Goto동의서편집(mrfCode)

        ' After navigating, the lists are reloaded so that new entries appear in the history.
        Call DataLoad()
    End Sub

    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        tabletDemon.Dispose()
    End Sub

    Private Sub u_info_ChartSelected() Handles u_info.ChartSelected
        DataLoad()
    End Sub
    Private Sub ListLoad_History()
        LockWindowUpdate(uList_his.Handle)
        uList_his.Clear()

        ' Without a chart or any form codes the history stays empty; otherwise it shows entries
        ' dated up to today, newest first.
        If ecfKey.Chart <> "" AndAlso mrfCodeList.Count <> 0 Then

            For Each aRec As EMRChartFormsModel In EMRChartFormsData.GetList(0L, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing,
                                                                             "ecf_ymd, ecf_mrfcode, ecf_mrfname", $"
            AND ecf_chart = '{MySql.Data.MySqlClient.MySqlHelper.EscapeString(ecfKey.Chart)}' 
            AND ecf_ymd <= '{Date.Now:yyyyMMdd}'
            AND ecf_mrfcode IN ('{Join(mrfCodeList.ToArray, "', '")}') 
            ORDER BY ecf_ymd DESC ", False, 0L)
                uList_his.Add(aRec.Ymd, aRec.mrfCode, aRec.mrfName)
            Next

        End If

        LockWindowUpdate(0)

    End Sub

    Private Sub tabletDemon_ChartLoad(info As TabletPC.PatientLoadDemon.Info) Handles tabletDemon.ChartLoad
        ClosePatientLoadingMessage()

        Navigate.GotoMain(info.chart, Nothing)

        NavigateToAgreement(info.mrfCode)

    End Sub

    Private Sub ClosePatientLoadingMessage()
        Dim messageBoxes = Application.OpenForms.Cast(Of Form).Where(Function(frm) frm.Name = "frmMessageBox").ToList()
        ' A closed form leaves OpenForms, so the boxes are listed once before any is closed.
        For index = messageBoxes.Count - 1 To 0 Step -1
            messageBoxes(index).Close()
            messageBoxes(index).Dispose()
        Next
    End Sub

    Private Sub UserTitle1_SettingChanged() Handles UserTitle1.SettingChanged
        ' The demon is rebuilt so that a changed computer name setting takes effect.
        tabletDemon.Dispose()
        tabletDemon = Nothing

        DemonStart()
    End Sub

End Class
