Imports System.IO
Imports FarPoint.Win.Spread
Imports norneVik
Imports pelnodexModCommon
Imports Xunit

''' <summary>Moving between the screens: new forms, patient search, settings, tablet link, refresh and navigation.</summary>
Public Class NavigationTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own temporary working directory, since SuClient.ini is written to the
    ''' current directory and the computer-name test reads it back from dir.
    ''' </summary>
    Private ReadOnly oldDir As String = Environment.CurrentDirectory
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        ResetDb()
        ResetSettings()
        Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
    End Sub

    ''' <summary>
    ''' Restores the working directory before deleting the temporary one, then puts the saved
    ''' settings back so no zoom or computer name carries into the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = oldDir
        Directory.Delete(dir, True)
        ResetSettings()
    End Sub

    ''' <summary>
    ''' A zoom of 100 and a blank computer name are the starting values the tests expect, e.g. the
    ''' settings screen first shows "TAB1 100".
    ''' </summary>
    Private Shared Sub ResetSettings()
        Call New norneVik.My.MySettings With {.spreadZoom = 100, .link_computerName = ""}.Save()
    End Sub

    ''' <summary>
    ''' Clicks the first tile of the named list: Controls.Find returns the first lblTitle, and
    ''' Item_Click is called directly as a left mouse click would call it.
    ''' </summary>
    Private Shared Sub ClickTile(f As Form, name As String)
        Dim list = Find(Of userList)(f, name)
        list.Item_Click(Find(Of Control)(list, "lblTitle"), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    Private Shared Function Count(f As Form, list As String) As Integer
        Return Find(Of userList)(f, list).Controls.Find("lblTitle", True).Length
    End Function

    ''' <summary>An editor step: notes the date, the patient and the name cell, and closes.</summary>
    Private Shared Function Note(seen As List(Of String)) As Action(Of frm동의서편집)
        ' Joins the editor's date, the current chart and the name cell (0,1), which AddForm tagged
        ' A_NAME, into one string; closing the editor lets the click that opened it return.
        Return Sub(e)
                   seen.Add(Find(Of UserDateTimeInput)(e, "dtiYmd").Value.ToString("yyyyMMdd") & " " & ecfKey.Chart & " " &
                            Find(Of FpSpread)(e, "sprForm").ActiveSheet.Cells(0, 1).Value)
                   e.Close()
               End Sub
    End Function

    Private Shared Sub AddSaved(chart As String, days As Integer)
        Sql("INSERT INTO emrchartforms (ecf_chart, ecf_ymd, ecf_mrfcode, ecf_mrfname) VALUES (@p0, @p1, 'C001', '수술 동의서')", chart, Ymd(days))
    End Sub

    <Fact>
    Public Sub ClickingAFormOpensItsTemplateForThePatientTodayAHistoryItemAtItsDateAndNoPatientOnlyAMessage()
        AddForm("C001", "수술 동의서")
        AddSaved("00000001", -2)
        Dim seen As New List(Of String)
        OnShown(Of frmMain)(Sub(f)
                                ' Each editor step is registered just before its click, because
                                ' the click opens the modal editor and returns only after the step
                                ' closes it.
                                OnShown(Note(seen))
                                ClickTile(f, "uList_his")
                                OnShown(Note(seen))
                                ClickTile(f, "uList")
                                f.Close()
                            End Sub)
        Run(Sub() Call New MainForm(Doctor, "00000001", Ymd()).Show())

        ' The history item opens at its saved date, two days back; only this prefix is checked,
        ' not the name cell.
        Assert.StartsWith(Ymd(-2) & " 00000001", seen(0))
        Assert.Equal(Ymd() & " 00000001 홍길동", seen(1))

        Dim text = "", editors = -1
        OnShown(Of frmMain)(Sub(f)
                                ' With no patient, the tile click shows a message box instead;
                                ' button 1 answers it and its text is kept.
                                OnMessage(1, Sub(t) text = t)
                                ClickTile(f, "uList")
                                ' Counted after the message is answered, to show no editor was
                                ' opened.
                                editors = Application.OpenForms.OfType(Of frm동의서편집).Count()
                                f.Close()
                            End Sub)
        Run(Sub() Call New MainForm(Doctor, "", Ymd()).Show())

        Assert.Equal("작성할 환자를 먼저 선택하세요.", text)
        Assert.Equal(0, editors)
    End Sub

    <Fact>
    Public Sub PatientSearchFiltersPagesOnScrollingAndReturnsWhetherOneWasPicked()
        ' Patients 00000002 to 00000120 join 00000001 from ResetDb, 120 in all, enough for three
        ' pages.
        For i = 2 To 120
            AddPatient(i.ToString("00000000"), "이순신", "20000202", "", "")
        Next
        Dim columns = 0, pages As New List(Of Integer), found As New List(Of String)
        OnShown(Of frm인적사항조회)(Sub(f)
                                     Dim spr = Find(Of FpSpread)(f, "spr"), sv = spr.ActiveSheet
                                     columns = sv.ColumnCount
                                     pages.Add(sv.RowCount)
                                     For i = 1 To 60
                                         ' Each call is one wheel notch downward (delta -120); a
                                         ' page is recorded only when the row count changes,
                                         ' giving 50, then 100, then all 120 rows.
                                         Invoke(spr, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
                                         If sv.RowCount <> pages.Last() Then pages.Add(sv.RowCount)
                                     Next
                                     ' These search by name, by a mobile number written with dots
                                     ' instead of the stored hyphens, by birthday and by part of a
                                     ' chart number; each leaves one row, and "99" matches only
                                     ' 00000099.
                                     For Each query In {"길동", "010.1234.5678", "19800101", "99"}
                                         Find(Of Control)(f, "txtSearch").Text = query
                                         found.Add(String.Join(",", Enumerable.Range(0, sv.RowCount).Select(Function(r) sv.Cells(r, 0).Value)))
                                     Next
                                     ' Clicking the first row after the last search picks
                                     ' 00000099, which becomes the current chart and makes
                                     ' Goto인적사항조회 return True.
                                     ClickCell(spr, 0, 1)
                                 End Sub)
        Dim picked = False
        Run(Sub() picked = Navigate.Goto인적사항조회())
        ' Leaving by the back button instead must make the same call return False.
        OnShown(Of frm인적사항조회)(Sub(f) Find(Of Button)(f, "btnBack").PerformClick())
        Dim closed = True
        Run(Sub() closed = Navigate.Goto인적사항조회())

        Assert.Equal(9, columns)
        Assert.Equal({50, 100, 120}, pages)
        Assert.Equal({"00000001", "00000001", "00000001", "00000099"}, found)
        Assert.True(picked)
        Assert.Equal("00000099", ecfKey.Chart)
        Assert.False(closed)
    End Sub

    <Fact>
    Public Sub SettingsScreenSavesComputerNameAndZoomWhichTheEditorApplies()
        SettingManager.ComputerName = "TAB1"
        AddForm("C001", "수술 동의서")
        Dim shown = ""
        OnShown(Of frm환경설정)(Sub(f)
                                 Dim zoom = Find(Of NumericUpDown)(f, "iiZoom")
                                 shown = Find(Of Control)(f, "txtComName").Text & " " & zoom.Value
                                 ' Padded on purpose: the saved name is expected trimmed to TAB7.
                                 Find(Of Control)(f, "txtComName").Text = " TAB7 "
                                 zoom.Value = 150
                                 f.Close()
                             End Sub)
        Run(AddressOf Navigate.GotoSetting)
        Dim sheetZoom = 0!, pageZoom = 0!
        OnShown(Of frm동의서편집)(Sub(e)
                                   sheetZoom = Find(Of FpSpread)(e, "sprForm").ActiveSheet.ZoomFactor
                                   pageZoom = Find(Of pelnodexControls.CsCanvas.CsInkCanvasList)(e, "canvasList").Zoom
                                   e.Close()
                               End Sub)
        ' The editor opened afterwards reads spreadZoom 150 and scales both the sheet and the ink
        ' canvas pages by 1.5.
        Run(Sub() Call New EditForm(Doctor, "00000001", Ymd()).Show("C001"))

        Assert.Equal("TAB1 100", shown)
        Assert.Equal("TAB7", SettingManager.ComputerName)
        Assert.Equal(150, New norneVik.My.MySettings().spreadZoom)
        Assert.Equal(1.5!, sheetZoom)
        Assert.Equal(1.5!, pageZoom)
    End Sub

    <Fact>
    Public Sub ComputerNameTakesTheIniValueAndFallsBackToTheSettingWhenBlank()
        ' The fresh working directory has no INI file yet, so the saved setting is the answer.
        Call New norneVik.My.MySettings With {.link_computerName = "SET1"}.Save()
        Assert.Equal("SET1", SettingManager.ComputerName)
        SettingManager.ComputerName = "INI1"
        Assert.Equal("INI1", SettingManager.ComputerName)
        ' Setting the name writes a TabletPc section with one ComputerName key to SuClient.ini in
        ' the working directory.
        Assert.Equal({"[TabletPc]", "ComputerName=INI1"}, File.ReadAllLines(Path.Combine(dir, "SuClient.ini")))
        ' A blank INI value counts as missing, so the setting SET1 is returned again.
        SettingManager.ComputerName = " "
        Assert.Equal("SET1", SettingManager.ComputerName)
    End Sub

    <Fact>
    Public Sub TabletRequestForThisComputerClosesTheMessageSwitchesThePatientAndOpensTheForm()
        SettingManager.ComputerName = "TAB1"
        AddForm("C001", "수술 동의서")
        AddPatient("00000077", "박환자", "19900101", "", "")
        Dim seen As New List(Of String), boxes = -1, waiting = -1L
        OnShown(Of frmMain)(Sub(f)
                                ' Waits only for an editor opened for 00000077, the patient
                                ' requested for TAB1; the message box shown below must already be
                                ' closed by then (boxes 0).
                                OnShown(Of frm동의서편집)(Sub(e)
                                                           Dim open = Application.OpenForms.OfType(Of frmMessageBox).ToList()
                                                           boxes = open.Count
                                                           open.ForEach(Sub(b) b.Close())
                                                           Note(seen)(e)
                                                       End Sub, Function(e) ecfKey.Chart = "00000077")
                                ' One request per tablet computer; only the TAB1 row belongs to
                                ' this computer.
                                Sql("INSERT INTO tabletload (tl_computer, tl_chart, tl_mrfcode) VALUES ('TAB2', '00000001', 'C001'), ('TAB1', '00000077', 'C001')")
                                CsMsg.Show("알림", "환자를 불러오는 중입니다.", "확인", Nothing, Nothing, 0)
                                ' Read after the message call; one TAB2 row still present shows
                                ' that the request for the other computer was not taken.
                                waiting = CLng(Sql("SELECT COUNT(*) FROM tabletload WHERE tl_computer = 'TAB2'"))
                                ' Renaming this computer to TAB2 through the settings screen makes
                                ' the remaining request its own, which opens the editor for
                                ' 00000001 and ends the test.
                                OnShown(Of frm환경설정)(Sub(s)
                                                         Find(Of Control)(s, "txtComName").Text = "TAB2"
                                                         s.Close()
                                                     End Sub)
                                OnShown(Of frm동의서편집)(Sub(e)
                                                           Note(seen)(e)
                                                           f.Close()
                                                       End Sub)
                                Find(Of Button)(f, "btnSetting").PerformClick()
                            End Sub)
        Run(Sub() Call New MainForm(Doctor, "00000001", Ymd()).Show())

        Assert.Equal(0, boxes)
        Assert.Equal(1L, waiting)
        Assert.Equal({Ymd() & " 00000077 박환자", Ymd() & " 00000001 홍길동"}, seen)
    End Sub

    <Fact>
    Public Sub RefreshReloadsTheTopFormsLists()
        AddForm("C001", "수술 동의서")
        Dim counts As New List(Of Integer), oldTileDisposed = False
        OnShown(Of frmMain)(Sub(f)
                                counts.Add(Count(f, "uList_his"))
                                AddSaved("00000001", 0)
                                ' The first tile is held so the test can check that DataLoad
                                ' replaces the tiles rather than adding to them.
                                Dim oldTile = Find(Of Control)(Find(Of userList)(f, "uList"), "lblTitle")
                                FormController.DataLoad()
                                oldTileDisposed = oldTile.IsDisposed
                                counts.Add(Count(f, "uList_his"))
                                counts.Add(Count(f, "uList"))
                                f.Close()
                            End Sub)
        Run(Sub() Call New MainForm(Doctor, "00000001", Ymd()).Show())

        Assert.Equal({0, 1, 1}, counts)
        Assert.True(oldTileDisposed)
    End Sub

    <Fact>
    Public Sub GotoMainSwitchesThePatientAndClosesTheFormsAboveAndLogoutClosesAllAndResets()
        AddPatient("00000002", "김환자", "19900101", "", "")
        Dim switched = "", aboveClosed = False, left = -1, today = ""
        OnShown(Of frmMain)(Sub(f)
                                ' A plain form registered above the main screen, so the test can
                                ' see GotoMain close it.
                                Dim above As New Form
                                Navigate.FormAdd(above)
                                above.Show()
                                ' Set so the test can see GotoMain clear the form code; the
                                ' expected text ends with a blank where it was.
                                ecfKey.mrfCode = "C001"
                                Navigate.GotoMain("00000002", Ymd(-2))
                                switched = ecfKey.Chart & " " & ecfKey.Suname & " " & ecfKey.Ymd & " " & ecfKey.mrfCode
                                aboveClosed = above.IsDisposed
                                left = Navigate.formList.Count
                                ' An empty date makes GotoMain fall back to today.
                                Navigate.GotoMain("00000001", "")
                                today = ecfKey.Ymd
                                ' Logout also closes the main screen, which ends Run; the asserts
                                ' then expect an empty form list, no chart and no user ID.
                                Navigate.Logout()
                            End Sub)
        Run(Sub() Call New MainForm(Doctor, "00000001", Ymd()).Show())

        Assert.Equal("00000002 김환자 " & Ymd(-2) & " ", switched)
        Assert.True(aboveClosed)
        Assert.Equal(1, left)
        Assert.Equal(Ymd(), today)
        Assert.Empty(Navigate.formList)
        Assert.Null(ecfKey.Chart)
        Assert.Null(modSurface.mUsrR.ID)
    End Sub

    <Fact>
    Public Sub PatientButtonOnTheMainScreenSwitchesThePanelAndReloadsTheLists()
        AddForm("C001", "수술 동의서")
        AddPatient("00000002", "김환자", "19900101", "", "")
        AddSaved("00000002", -1)
        Dim counts As New List(Of Integer), panel = ""
        OnShown(Of frmMain)(Sub(f)
                                counts.Add(Count(f, "uList_his"))
                                ' Registered before btnSearch is clicked, since the search screen
                                ' is modal; searching 김환자 leaves one row, and clicking it picks
                                ' 00000002.
                                OnShown(Of frm인적사항조회)(Sub(s)
                                                             Find(Of Control)(s, "txtSearch").Text = "김환자"
                                                             ClickCell(Find(Of FpSpread)(s, "spr"), 0, 1)
                                                         End Sub)
                                Find(Of Button)(f, "btnSearch").PerformClick()
                                panel = Find(Of Control)(f, "lblChart").Text & " " & Find(Of Control)(f, "lblSuName").Text
                                counts.Add(Count(f, "uList_his"))
                                counts.Add(Count(f, "uList"))
                                f.Close()
                            End Sub)
        Run(Sub() Call New MainForm(Doctor, "00000001", Ymd()).Show())

        Assert.Equal("00000002 김환자", panel)
        ' History goes from none for 00000001 to the one form saved yesterday for 00000002, which
        ' shows the lists were reloaded for the new patient.
        Assert.Equal({0, 1, 1}, counts)
    End Sub

End Class
