Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports norneVik
Imports pelnodexControls.CsCanvas
Imports pelnodexVarSetup.clsVarSetup
Imports Xunit

''' <summary>frm동의서편집: opening, reopening, signing, promise codes, saving, deleting, underlines, page drawing, bitmaps.</summary>
Public Class EditorTests

    Public Sub New()
        ResetDb()
        AddForm("C001", "수술 동의서")
        Call New norneVik.My.MySettings With {.spreadZoom = 100}.Save()
    End Sub

    ''' <summary>Opens form C001 of patient 00000001 at today + days as the host does, runs act on it, then closes it.</summary>
    Private Shared Sub Edit(user As userRecord, act As Action(Of frm동의서편집), Optional days As Integer = 0)
        OnShown(Of frm동의서편집)(Sub(f)
                                   act(f)
                                   f.Close()
                               End Sub)
        ' Ymd(days) shifts the visit date from today; the first test opens at Ymd(-1) and expects
        ' that same date back from dtiYmd.
        Run(Sub() Call New EditForm(user, "00000001", Ymd(days)).Show("C001"))
    End Sub

    ''' <summary>Clicks a button whose click ends in a message box, answers it with button n and returns its text.</summary>
    Private Shared Function Press(f As Form, button As String, Optional n As Integer = 1) As String
        ' text stays "" when the click raises no message box.
        Dim text = ""
        OnMessage(n, Sub(t) text = t)
        Find(Of Button)(f, button).PerformClick()
        Return text
    End Function

    Private Shared Function Sheet(f As Form) As SheetView
        Return Find(Of FpSpread)(f, "sprForm").ActiveSheet
    End Function

    Private Shared Function Pages(f As Form) As CsInkCanvasList
        Return Find(Of CsInkCanvasList)(f, "canvasList")
    End Function

    ''' <summary>"records etc4 pages" of the saved forms.</summary>
    Private Shared Function Stored() As String
        ' Gives "count etc4 files", for example "0  0" with nothing saved (IFNULL turns the
        ' missing etc4 into an empty middle field) and "1 1 1" after one completed save.
        Return Sql("SELECT CONCAT(COUNT(*), ' ', IFNULL(MAX(ecf_etc4), ''), ' ', (SELECT COUNT(*) FROM emrfc001)) FROM emrchartforms")
    End Function

    Private Shared Function Dark(image As Image, x As Integer, y As Integer) As Boolean
        ' Brightness runs from 0 for black to 1 for white, so black ink reads as dark and the
        ' white background does not.
        Return CType(image, Bitmap).GetPixel(x, y).GetBrightness() < 0.5
    End Function

    ''' <summary>Pumps the messages (timers) until done, at most 5 s.</summary>
    Private Shared Sub WaitFor(done As Func(Of Boolean))
        ' DoEvents lets pending timer ticks run on this thread. The 5-second limit only ends the
        ' wait, and the assertion after it then reports the failure.
        Dim until = Now.AddSeconds(5)
        While Not done() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    <Fact>
    Public Sub OpensTheTemplateWithThePatientFromEachStart()
        AddPatient("00000002", "김환자", "19900101", "", "")
        Dim seen As New List(Of String), registered = False
        ' The first visit is yesterday's. Cell (0, 1) holds the patient name, which the expected
        ' list gives as 홍길동 for chart 00000001.
        Edit(Doctor, Sub(f) seen.Add(Find(Of UserDateTimeInput)(f, "dtiYmd").Value.ToString("yyyyMMdd") & " " & Sheet(f).Cells(0, 1).Value), -1)
        ' After GotoMain switches to 00000002, both HTML_Load and Goto동의서편집 are expected to fill
        ' the form for 김환자, not for the patient that Edit used.
        Navigate.GotoMain("00000002")
        OnShown(Of frm동의서편집)(Sub(f)
                                   seen.Add(Sheet(f).Cells(0, 1).Value)
                                   f.Close()
                               End Sub)
        Run(Sub() clsSurface.HTML_Load("C001"))
        OnShown(Of frm동의서편집)(Sub(f)
                                   seen.Add(Sheet(f).Cells(0, 1).Value)
                                   ' Only the Goto동의서편집 path is checked for becoming
                                   ' Navigate.NowForm.
                                   registered = Navigate.NowForm Is f
                                   f.Close()
                               End Sub)
        Run(Sub() Navigate.Goto동의서편집("C001"))

        Assert.Equal({Ymd(-1) & " 홍길동", "김환자", "김환자"}, seen)
        Assert.True(registered)
    End Sub

    <Fact>
    Public Sub ReopensTheSavedSheetFlagAndPagesAndTheDateSwitchesToThatDaysForm()
        Edit(Doctor, Sub(f)
                         ' One save with a cell memo, the complete flag and one drawn page gives
                         ' the three values that are reopened below.
                         Sheet(f).Cells(1, 1).Value = "메모"
                         Find(Of CheckBox)(f, "chkComplete").Checked = True
                         Find(Of Button)(f, "btnImageChart").PerformClick()
                         Stroke(Pages(f).SelectedCanvas, New Point(20, 200), New Point(200, 200))
                         Press(f, "btnSave")
                     End Sub)
        Dim seen As New List(Of String)
        Edit(Doctor, Sub(f)
                         ' Tomorrow has nothing saved, so it must show the blank template: " False
                         ' False 0" means an empty cell, an unchecked flag, a hidden drawing
                         ' editor and no pages. Coming back to today must restore "메모 True True
                         ' 1".
                         For Each day In {0, 1, 0}
                             Find(Of UserDateTimeInput)(f, "dtiYmd").Value = Date.Today.AddDays(day)
                             seen.Add($"{Sheet(f).Cells(1, 1).Value} {Find(Of CheckBox)(f, "chkComplete").Checked} {Find(Of Control)(f, "drawEdit").Visible} {Pages(f).GetBitmapList().Count}")
                         Next
                     End Sub)

        Assert.Equal({"메모 True True 1", " False False 0", "메모 True True 1"}, seen)

        ' A saved form whose sheet file is lost opens on the template and stays that record, so 삭제 removes it.
        Sql("UPDATE emrfc001 SET emrf_file = NULL")
        ' "홍길동 True" is the template's patient cell with the stored complete flag. Stored()
        ' starting with "0 " shows that the delete still found the record.
        Dim lost = ""
        Edit(Doctor, Sub(f)
                         lost = $"{Sheet(f).Cells(0, 1).Value} {Find(Of CheckBox)(f, "chkComplete").Checked}"
                         Press(f, "btnDelete")
                     End Sub)
        Assert.Equal("홍길동 True", lost)
        Assert.StartsWith("0 ", Stored())
    End Sub

    <Fact>
    Public Sub SignatureCellOpensOnePadAtTheBottomHoldsTheCursorAndTakesTheDrawingOnPauseOrOk()
        Dim seen As New List(Of Object)
        Edit(Doctor, Sub(f)
                         Dim spr = Find(Of FpSpread)(f, "sprForm")
                         ' Cell (1, 1) is not a signature cell, so no pad appears (the leading 0).
                         ' Cell (2, 1) is clicked twice, yet Single still demands exactly one pad.
                         ClickCell(spr, 1, 1)
                         seen.Add(f.Controls.OfType(Of userSign)().Count())
                         For Each ok In {False, True}
                             ClickCell(spr, 2, 1)
                             ClickCell(spr, 2, 1)
                             Dim pad = f.Controls.OfType(Of userSign)().Single(), inner = pad.UserSign1
                             ' The pad's bottom must be 30 pixels above the form's bottom. It must
                             ' also be centred: 2 * Left + Width equals the form width when both
                             ' side margins are equal, with 1 pixel allowed for odd widths.
                             seen.Add(pad.Bottom = f.Height - 30 AndAlso Math.Abs(2 * pad.Left + pad.Width - f.Width) <= 1)
                             ' The cursor is parked at (0, 0) so that a move made by the pad can
                             ' be seen; it must land on the inner pad's top-left corner.
                             Cursor.Position = Point.Empty
                             WaitFor(Function() Cursor.Position <> Point.Empty)
                             seen.Add(Cursor.Position = inner.PointToScreen(Point.Empty))
                             ' The cell is emptied first, so a dark pixel found afterwards can
                             ' only come from this drawing.
                             spr.ActiveSheet.Cells(2, 1).Value = Nothing
                             ' The line from (20, 20) to (100, 60) passes through its midpoint
                             ' (60, 40), which is the pixel tested in the cell image.
                             Stroke(inner, New Point(20, 20), New Point(100, 60))
                             ' The first pass waits for the pad to close on its own after the
                             ' pause; the second closes it with OK. Each pass then expects the pad
                             ' gone and the cell dark, giving True True False True.
                             If ok Then pad.btnOk.PerformClick() Else WaitFor(Function() pad.IsDisposed)
                             seen.Add(f.Controls.Contains(pad))
                             seen.Add(Dark(spr.ActiveSheet.Cells(2, 1).Value, 60, 40))
                         Next
                     End Sub)

        Assert.Equal({0, True, True, False, True, True, True, False, True}, seen)
    End Sub

    <Fact>
    Public Sub SignPadIsPlacedPerSignLocationWith30PixelMargins()
        Dim places As New List(Of Point), size = New userSign().Size
        Using panel As New Panel With {.Size = size + New Size(600, 400)}, spread As New FpSpread
            For Each loc As SignController.SignLoc In [Enum].GetValues(GetType(SignController.SignLoc))
                Dim sign As New SignController With {.SignLocation = loc}
                sign.Show(panel, spread.ActiveSheet.Cells(0, 0))
                places.Add(panel.Controls.OfType(Of userSign)().Single().Location)
                ' Single on the next pass expects Dispose to have taken the previous pad off the
                ' panel.
                sign.Dispose()
            Next
        End Using

        ' The panel is 600 by 400 larger than the pad. Centring puts the pad at (300, 200); a
        ' 30-pixel margin gives 30 on the near side and 600 - 30 = 570 or 400 - 30 = 370 on the
        ' far side. The points follow the order in which GetValues returns the SignLoc values.
        Assert.Equal({New Point(300, 200), New Point(30, 200), New Point(300, 30), New Point(570, 200), New Point(300, 370)}, places)
    End Sub

    <Fact>
    Public Sub PromiseCodeButtonShowsOnItsCellAndAddsThePickedTextOnANewLine()
        Dim shown As New List(Of Boolean), codes = 0, values As New List(Of String)
        Edit(Doctor, Sub(f)
                         Dim spr = Find(Of FpSpread)(f, "sprForm"), attr = Find(Of Button)(f, "btnAttr")
                         ' The cell ends in a blank line. The expected value shows that line
                         ' replaced by the picked text, not a further line added after it.
                         spr.ActiveSheet.Cells(1, 1).Value = "A" & vbCrLf & " "
                         ClickCell(spr, 1, 1)
                         shown.Add(attr.Visible)
                         ' The list must offer two codes, and item 1 (the second) is picked.
                         OnShown(Of Frm약속코드조회)(Sub(d)
                                                   Dim lv = Find(Of ListView)(d, "lvCodes")
                                                   codes = lv.Items.Count
                                                   lv.Items(1).Selected = True
                                               End Sub)
                         attr.PerformClick()
                         values.Add(spr.ActiveSheet.Cells(1, 1).Value)
                         ' Leaving with btnBack must leave the cell text as it was.
                         OnShown(Of Frm약속코드조회)(Sub(d) Find(Of Button)(d, "btnBack").PerformClick())
                         attr.PerformClick()
                         values.Add(spr.ActiveSheet.Cells(1, 1).Value)
                         ' Moving to cell (0, 1) must hide the button again.
                         ClickCell(spr, 0, 1)
                         shown.Add(attr.Visible)
                     End Sub)

        Assert.Equal({True, False}, shown)
        Assert.Equal(2, codes)
        Assert.Equal({"A" & vbCrLf & "마취 설명 들었습니다.", "A" & vbCrLf & "마취 설명 들었습니다."}, values)
    End Sub

    <Fact>
    Public Sub SaveChecksTheRightAndTheCompleteRuleAndStoresTheFormWithItsFlag()
        ' The nurse lacks the save right, so AuthChk's refusal "[서식등록] 저장 권한이 없습니다." comes back
        ' and Stored() stays "0  0".
        Sql("UPDATE userauth SET ua_i = 0 WHERE ua_user = 'nurse'")
        Dim seen As New List(Of String)
        Edit(Nurse, Sub(f) seen.Add(Press(f, "btnSave")))
        seen.Add(Stored())
        Edit(Doctor, Sub(f)
                         Find(Of CheckBox)(f, "chkComplete").Checked = True
                         seen.Add(Press(f, "btnSave"))
                     End Sub)
        ' "1 1 1" shows the saved record, etc4 holding 1 for the complete flag, and one sheet file
        ' row.
        seen.Add(Stored())
        Sql("UPDATE userauth SET ua_i = 1 WHERE ua_user = 'nurse'")
        ' With the right given back, the nurse meets the complete rule instead, because the stored
        ' form is complete.
        Edit(Nurse, Sub(f) seen.Add(Press(f, "btnSave")))

        Assert.Equal({"[서식등록] 저장 권한이 없습니다.", "0  0", "저장 되었습니다.", "1 1 1", "완료된 서식은 저장할 수 없습니다."}, seen)
    End Sub

    <Fact>
    Public Sub DeleteNeedsTheRightAndAYesThenShowsTheBlankForm()
        Edit(Doctor, Sub(f)
                         Sheet(f).Cells(1, 1).Value = "메모"
                         Press(f, "btnSave")
                     End Sub)
        Sql("UPDATE userauth SET ua_d = 0 WHERE ua_user = 'nurse'")
        Dim seen As New List(Of String)
        ' Without the delete right nothing is removed. "1 0 1" is the record, etc4 is 0 because it
        ' was saved incomplete, and there is one file row.
        Edit(Nurse, Sub(f) seen.Add(Press(f, "btnDelete") & " " & Stored()))
        Edit(Doctor, Sub(f)
                         ' Answer 2 declines, so the record and "메모" stay. Answer 1 deletes, and
                         ' the form shows blank as "0  0 " with an empty cell. Both questions must
                         ' name the form.
                         For Each answer In {2, 1}
                             Dim text = Press(f, "btnDelete", answer)
                             seen.Add(text.Contains("수술 동의서을(를) 삭제") & " " & Stored() & " " & Sheet(f).Cells(1, 1).Value)
                         Next
                     End Sub)

        Assert.Equal({"[서식등록] 삭제 권한이 없습니다. 1 0 1", "True 1 0 1 메모", "True 0  0 "}, seen)
    End Sub

    <Fact>
    Public Sub UnderlineButtonsSetAndClearTheBottomBorderOfTheSelectedCells()
        Dim seen As New List(Of String)
        Edit(Doctor, Sub(f)
                         Dim spr = Find(Of FpSpread)(f, "sprForm"), sv = spr.ActiveSheet
                         Dim a As Rectangle = Invoke(spr, "CellBounds", 0, 0, 1, 1), b As Rectangle = Invoke(spr, "CellBounds", 1, 1, 1, 1)
                         ' Dragging from 3 pixels inside cell (0, 0) to 3 pixels inside cell (1,
                         ' 1) selects that block; cell (2, 1) lies outside it.
                         Stroke(spr, a.Location + New Size(3, 3), b.Location + New Size(3, 3))
                         For Each button In {"btnDraw_UnderLine", "btnRemove_UnderLine"}
                             Find(Of Button)(f, button).PerformClick()
                             ' A cell without a border gives Nothing through ?. and String.Join
                             ' writes that as empty, hence the trailing comma in "Single,Single,".
                             seen.Add(String.Join(",", {sv.Cells(0, 0), sv.Cells(1, 1), sv.Cells(2, 1)}.Select(Function(c) c.Border?.Bottom)))
                         Next
                     End Sub)

        Assert.Equal({"Single,Single,", "None,None,"}, seen)
    End Sub

    <Fact>
    Public Sub PagesRenderFromTheSheetKeepOrRedrawTheDrawingAndSaveWithTheForm()
        Dim seen As New List(Of String)
        Edit(Doctor, Sub(f)
                         Dim list = Pages(f), shown = Find(Of Control)(f, "drawEdit")
                         Find(Of Button)(f, "btnImageChart").PerformClick()
                         ' The first page is expected to be 260 pixels wide, with the drawing
                         ' editor shown.
                         seen.Add($"{list.SelectedCanvas.Width} {shown.Visible}")
                         Stroke(list.SelectedCanvas, New Point(20, 200), New Point(200, 200))
                         ' Coming back from the sheet while a drawing exists asks whether to load
                         ' it. Answer 1 keeps the stroke (count 1); answer 2 renders the page anew
                         ' from the sheet (count 0).
                         For Each answer In {1, 2}
                             Find(Of Button)(f, "btnForm").PerformClick()
                             seen.Add($"{shown.Visible} {Press(f, "btnImageChart", answer)} {list.StrokesCount}")
                         Next
                         ' Only this stroke, at y = 250, exists when saving, because answer 2
                         ' dropped the first one at y = 200.
                         Stroke(list.SelectedCanvas, New Point(20, 250), New Point(200, 250))
                         Press(f, "btnSave")
                     End Sub)
        Dim page As Bitmap = Nothing
        Edit(Doctor, Sub(f) page = Pages(f).GetBitmapList()(0))

        Assert.Equal({"260 True", "False 작성된 이미지가 존재합니다. 불러오시겠습니까? 1", "False 작성된 이미지가 존재합니다. 불러오시겠습니까? 0"}, seen)
        ' The reopened page is dark at y = 250 and light at y = 200, so the saved page holds the
        ' redrawn page with only the later stroke.
        Assert.True(Dark(page, 100, 250))
        Assert.False(Dark(page, 100, 200))
    End Sub

    <Fact>
    Public Sub RendersAKnownFormFilledForEachPatientToABitmapAndNothingForAnUnknownCode()
        AddPatient("00000002", "김", "19900101", "", "")
        ' Each chart renders its own bitmap, and SpreadToBitmap is disposed once GetBitmap has
        ' returned.
        Dim bitmaps = {"00000001", "00000002"}.Select(Function(chart)
                                                          Using known As New SpreadToBitmap("C001", chart, Ymd())
                                                              Return known.GetBitmap()
                                                          End Using
                                                      End Function).ToList()
        ' Pixel index i maps to x = i Mod Width and y = i \ Width; at width 100, for example, i =
        ' 250 is (50, 2). The second check needs at least one pixel that differs between the two
        ' patients' renders.
        Dim bmp = bitmaps(0), pixels = Enumerable.Range(0, bmp.Width * bmp.Height)
        Assert.Contains(pixels, Function(i) Dark(bmp, i Mod bmp.Width, i \ bmp.Width))
        Assert.Contains(pixels, Function(i) Dark(bmp, i Mod bmp.Width, i \ bmp.Width) <> Dark(bitmaps(1), i Mod bmp.Width, i \ bmp.Width))
        ' An unknown form code must give Nothing.
        Using unknown As New SpreadToBitmap("X999", "00000001", Ymd())
            Assert.Null(unknown.GetBitmap())
        End Using
    End Sub

End Class
