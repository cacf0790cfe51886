' Shows one chart form for the current chart and date, and switches between a spreadsheet view of
' the form and an ink-drawing view of its page images. The constructor makes the form's tables,
' registers the form as the canvas controller's listener and calls DataLoad. DataLoad resets the
' shared ecfKey state, then loads either the blank template (OneFormLoad) or the saved record
' (EMRFormLoad, ecfReadFromAuto, emrFormsLoad), depending on what GetAuto returns. Save, delete,
' date change and the info button all end by calling DataLoad, so the screen is always rebuilt
' from stored data. Most methods read or write ecfKey, so they depend on the order in which it is
' filled.
Imports pelnodexModCommon

Public Class frm동의서편집
    Implements IForm, pelnodexControls.CsCanvas.Interface.IInkCanvas
    ''' <summary>
    ''' Disposed before each new Show and again when the form closes, so each signature click starts
    ''' from a fresh popup state.
    ''' </summary>
    Private WithEvents signController As SignController = New SignController() With {.SignLocation = SignController.SignLoc.Bottom}
    Private mrfCode As String
    ''' <summary>
    ''' Stays False until the Load event, so the date set in the constructor does not start a second
    ''' DataLoad through dtiYmd_ValueChanged.
    ''' </summary>
    Private loadChk As Boolean
    ''' <summary>
    ''' The canvas listener and list are registered before any load, because Clear and SetView push
    ''' bitmaps through MainController during the first DataLoad.
    ''' </summary>
    Public Sub New(mrfCode As String)
        InitializeComponent()
        pelnodexControls.CsCanvas.Controller.MainController.Instance.SetLisener(Me)
        pelnodexControls.CsCanvas.Controller.MainController.Instance.SetInkCanvasList(Me.canvasList)
        Me.mrfCode = mrfCode
        EmrfTableCreate()

        ' This raises ValueChanged, but loadChk is still False here, so only the DataLoad at the
        ' end of the constructor runs.
        dtiYmd.Value = modCommon.getDate(ecfKey.Ymd, Nothing)
        ' Only users whose Part is "9" can change the completion flag; btnSave_Click applies the
        ' matching rule.
        chkComplete.Enabled = mUsrR.Part = "9"

        SetView(False, False)
        DataLoad()
    End Sub

    ''' <summary>
    ''' Builds the per-form table names from the code: code "A01" gives "emrfA01" and "emrflogA01",
    ''' both created from the "emrform" layout.
    ''' </summary>
    Private Sub EmrfTableCreate()
        'EMRF테이블명 
        Dim emrfName As String = String.Format("emrf{0}", mrfCode)
        Dim emrfLog As String = String.Format("emrflog{0}", mrfCode)

        Dim createList As New List(Of pelnodexVarSetup.clsVarSetup.CreateTableRecord)
        createList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord("emr", emrfName, "emrform"))
        createList.Add(New pelnodexVarSetup.clsVarSetup.CreateTableRecord("emrlog", emrfLog, "emrform"))

        TableCreate(myCon, createList)
    End Sub

    ''' <summary>
    ''' Resets the record state left by the previous load so a date without a record does not show
    ''' old images or an old completion flag.
    ''' </summary>
    Private Sub Clear()
        ecfKey.Xml = Nothing
        ecfKey.imageExists = False
        chkComplete.Checked = False
        pelnodexControls.CsCanvas.Controller.MainController.Instance.SetBitmapList({})
        SetView(False)
    End Sub

    Private Sub frm동의서편집_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadChk = True
    End Sub

    ''' <summary>
    ''' The setting is a percentage: 150 becomes a factor of 1.5, and the spreadsheet and the canvas
    ''' both use it.
    ''' </summary>
    Private Function GetZoomFactor() As Single
        Dim mySetting As My.MySettings = New My.MySettings()
        Return mySetting.spreadZoom / 100
    End Function

    Private Sub DataLoad() Implements IForm.DataLoad
        Clear()
        Dim ecf As EMRChartFormsModel = Nothing
        ' A result of zero means no saved record exists for this chart, date and form code. Any
        ' other result is passed on as the record key.
        Dim count As Integer = EMRChartFormsData.GetAuto(Nothing, ecfKey.Chart, ecfKey.Ymd, mrfCode, Nothing, Nothing, ecf)
        If count = 0 Then
            OneFormLoad(mrfCode, False)
        Else
            EMRFormLoad(count)
        End If

        SetZoom()
        canvasList.Zoom = GetZoomFactor()

    End Sub

    Private Sub SetZoom()
        Me.sprForm.ActiveSheet.ZoomFactor = GetZoomFactor()
    End Sub

    ''' <summary>
    ''' With oldForm False, Auto 0 marks the record as unsaved and a new YeonNO is taken. With
    ''' oldForm True, emrFormsLoad has already set the saved key, and the sheet is only redrawn from
    ''' the template.
    ''' </summary>
    Private Function OneFormLoad(mrfCode As String, Optional oldForm As Boolean = False) As Boolean
        Dim xmlFile As String = ""
        Dim fssFile As String = ""
        Try
            Dim mrfModel As MRFormModel = MRFormData.GetModel(mrfCode, "mrf_name, mrf_etc3, mrf_file, mrf_xml", Nothing)
            If mrfModel.hasData = False Then
                Return False
            End If

            ecfKey.mrfCode = mrfCode
            ecfKey.mrfName = mrfModel.name
            ecfKey.Etc3 = mrfModel.etc3
            ' Auto 0 marks a new form as unsaved, and only a new form takes a YeonNO from
            ' GetMaxYeonNO. With oldForm True, the saved record key, YeonNO and date are kept.
            ' Either way the template sheet is loaded.
            If oldForm = False Then
                ecfKey.Auto = 0
                ecfKey.YeonNO = EMRFormData.HTML.GetMaxYeonNO(ecfKey.Ymd, mrfCode)
            End If

            pelnodexModCommon.EMRFormData.SetEMRChartFormModel_Injuk(ecfKey)
            pelnodexModCommon.EMRFormData.SetEMRChartFormModel_It(ecfKey)
            fssFile = EMRFormData.FssFileCreate(mrfModel.file, mrfCode, ecfKey.Etc3)
            EMRFormData.LoadFssFile(sprForm, fssFile, ecfKey.AllowCellOverFlow)

            xmlFile = EMRFormData.XmlFileCreate(mrfCode, mrfModel.xml)

            EMRFormData.HTML.LoadXmlFile(ecfKey, xmlFile, mrfCode, sprForm, "1", mUsrR, 0, True, Nothing, ecfKey.Jinchal, ecfKey.Ymd, Nothing)
            ecfKey.Xml = mrfModel.xml

            OneFormLoad = True
        Catch ex As Exception
            ErrLog2(ex.Message, True)
            EMRFormData.DeleteFiles({fssFile, xmlFile})
            OneFormLoad = False
        End Try

        ' The temporary sheet and XML files are removed on both the success path and the failure
        ' path.
        EMRFormData.DeleteFiles({fssFile, xmlFile})
    End Function

    ''' <summary>
    ''' Returns True even when emrFormsLoad finds no rows or fails; that result is not checked.
    ''' </summary>
    Private Function EMRFormLoad(ecfAuto As Double) As Boolean
        ecfReadFromAuto(ecfAuto, ecfKey)

        emrFormsLoad(ecfAuto, ecfKey.mrfCode, ecfKey.mrfName)
        Return True
    End Function

    ''' <summary>
    ''' Fills ecfKey from the first stored row, ordered by emrf_dup, and builds one bitmap page from
    ''' every row's compressed image.
    ''' </summary>
    Private Function emrFormsLoad(ecfAuto As Double, mrfCode As String, mrfName As String) As Boolean
        Dim emrfName As String = "EMRF" & mrfCode
        Dim fssFile As String = ""

        ' Makes sure the EMRF table for this code exists before it is queried.
        TableExist(myCon, "emrform", "emr", emrfName, True)
        Try
            Dim emrfList As List(Of EMRF_Model) = EMRF_Data.GetList(mrfCode, ecfAuto, 0, ecfKey.Chart, "emrf_etc1, emrf_file, emrf_xml, emrf_image", "ORDER BY emrf_dup", False, Nothing)
            If emrfList.Count = 0 Then
                Return False
            End If
            Dim emrfModel As EMRF_Model = emrfList(0)


            emrFormsLoad = True

            ecfKey.Auto = ecfAuto
            ecfKey.YeonNO = emrfModel.etc1
            ecfKey.Xml = emrfModel.xml

            '그린 파일 있으면 읽어서 뿌림
            fssFile = EMRFormData.FssFileCreate(emrfModel.file, mrfCode, ecfKey.Etc3)
            ' When the saved sheet file cannot be produced, the template is loaded with oldForm
            ' True, which keeps the Auto and YeonNO just set.
            If IO.File.Exists(fssFile) = False Then
                OneFormLoad(mrfCode, True)
            Else
                EMRFormData.LoadFssFile(sprForm, fssFile, ecfKey.AllowCellOverFlow)
            End If

            ' Only the first row's image decides whether images exist, but every row is decoded. A
            ' row without an image would reach the decompressor with Nothing.
            If emrfModel.image IsNot Nothing Then
                ecfKey.imageExists = True
                Dim images As Bitmap() = emrfList.Select(
                    Function(x)
                        ' The loaded image is copied, then released.
                        Using img = ImgLoad(pelnodexModCommon.modCommon.DecompressByte_FromByte(x.image))
                            Return New Bitmap(img)
                        End Using
                    End Function).ToArray()
                pelnodexControls.CsCanvas.Controller.MainController.Instance.SetBitmapList(images)
                ' reLoad True skips the overwrite prompt and keeps the bitmaps just loaded instead
                ' of rebuilding them from the sheet.
                SetView(True, True)
            End If

            emrFormsLoad = True
            ' Etc4 "1" marks the record as complete.
            chkComplete.Checked = ecfKey.Etc4 = "1"
        Catch ex As Exception
            ErrLog2(ex.Message, True)
            emrFormsLoad = False
        End Try

        EMRFormData.DeleteFiles({fssFile})
    End Function

    ''' <summary>
    ''' Replaces the caller's model with the stored record, so patient data comes from the record
    ''' itself. Returns False when Auto is 0, but the form settings have already been applied by
    ''' then.
    ''' </summary>
    Public Function ecfReadFromAuto(ecfAuto As Double, ByRef oecfKey As EMRChartFormsModel) As Boolean
        'ecfAuto의 환자정보를 읽게됨 : 환자이동때문에 발생한 문제
        oecfKey = EMRChartFormsData.GetModel(ecfAuto, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "*", Nothing, False, 0)
        EMRFormData.HTML.SetEMRChartFormModel_MRFormSetting(oecfKey, oecfKey.mrfCode)
        If oecfKey.Auto = 0 Then Return False

        pelnodexModCommon.EMRFormData.SetEMRChartFormModel_Injuk(oecfKey)
        pelnodexModCommon.EMRFormData.SetEMRChartFormModel_It(oecfKey)

        Return True
    End Function

    Private Sub sprForm_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprForm.CellClick
        sprForm.EditModeReplace = True
        sprForm.EditModePermanent = False

        Dim activeSheet As FarPoint.Win.Spread.SheetView = sprForm.ActiveSheet
        Dim attrModel As MrAttrModel = MrAttrData.GetModelFromSpreadTag(sprForm, e.Row, e.Column)

        ' A case-insensitive match: an IMAGE cell whose name contains "sign" opens the signature
        ' popup, and e.Cancel stops normal cell editing.
        If attrModel.type?.ToUpper = "IMAGE" AndAlso attrModel.name.ToUpper Like "*SIGN*" Then
            signController.Dispose()

            activeSheet.SetActiveCell(e.Row, e.Column)
            e.Cancel = True
            signController.Show(Me, activeSheet.Cells(e.Row, e.Column))
        End If
        ' Runs on every click, so btnAttr is hidden again when the clicked cell's attribute item
        ' does not match.
        ShowAttrButtons(attrModel.code, activeSheet.Cells(e.Row, e.Column).Tag)
    End Sub

    Private Sub ShowAttrButtons(attrCode As String, attrName As String)
        ' Backslashes and single quotes are doubled before the code is placed into the SQL text,
        ' so O'K becomes O''K.
        Dim safeCode As String = Replace(Replace(attrCode, "\", "\\"), "'", "''")
        Dim attrItem As String = MrattrsitemData.GetModel("mrai_item", $"AND mrai_code = '{safeCode}'").item
        btnAttr.Visible = (attrItem = "약속코드조회")
        btnAttr.Tag = attrName
    End Sub

    ''' <summary>
    ''' Appends the chosen value to the active cell on a new line. A cell holding "A" plus a
    ''' trailing CR/LF becomes "A", and choosing "B" gives "A" CR LF "B". An empty cell just
    ''' receives the value.
    ''' </summary>
    Private Sub btnAttr_Click(sender As Object, e As EventArgs) Handles btnAttr.Click
        Dim mrfCode As String = ecfKey.mrfCode
        Dim attrName As String = btnAttr.Tag

        Dim form = New Frm약속코드조회()
        Dim controller As PromiseSearchController = New PromiseSearchController(form, mrfCode, attrName)
        form.ShowDialog()
        form.Dispose()

        If controller.IsValueExists Then
            Dim val As String = CStr(sprForm.Sheets(0).ActiveCell.Value)
            val = Trim(val).TrimEnd(ControlChars.Cr, ControlChars.Lf, " "c)
            Dim list As List(Of String) = New List(Of String)()
            If val <> "" Then list.Add(val)
            list.Add(controller.Value)
            sprForm.Sheets(0).ActiveCell.Value = String.Join(vbCrLf, list)
        End If
    End Sub

    Private Sub dtiYmd_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub dtiYmd_MouseClick(sender As Object, e As MouseEventArgs)
        'Need because dropdown button trigger only left click
        SendKeys.Send("%{DOWN}")
    End Sub

    Private Sub dtiYmd_ValueChanged(sender As Object, e As EventArgs) Handles dtiYmd.ValueChanged
        If Not loadChk Then
            Exit Sub
        End If

        ' Ecfkey keeps dates as eight-digit yyyyMMdd text, the same form used by sFormat in
        ' btnDelete_Click.
        ecfKey.Ymd = dtiYmd.Value.ToString("yyyyMMdd")
        DataLoad()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If AuthChk(mUsrR, "서식등록", "I", True) = False Then Exit Sub

        ' Taken from the checkbox at save time, so the rule below checks the state about to be
        ' saved, not the stored one.
        ecfKey.complete = IIf(chkComplete.Checked, "1", "0")

        If mUsrR.Part <> "9" Then
            If ecfKey.complete = "1" Then
                pelnodexModCommon.CsMsg.Show("알림", "완료된 서식은 저장할 수 없습니다.", "확인", Nothing, Nothing, 0)
                Exit Sub
            End If
        End If

        Dim imagelist As List(Of Bitmap) = Nothing
        ' Images are sent only when pages were loaded or strokes were drawn; otherwise Nothing is
        ' passed to Save.
        If ecfKey.imageExists OrElse canvasList.StrokesCount > 0 Then
            imagelist = canvasList.GetBitmapList()
        End If
        EMRFormData.HTML.Save(sprForm, ecfKey, ecfKey.Ymd, mUsrR, True, imagelist?.ToArray())

        ' Reloading picks up the Auto key and YeonNO assigned by the save.
        DataLoad()
        pelnodexModCommon.CsMsg.Show("알림", "저장 되었습니다.", "확인", Nothing, Nothing, 0)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If AuthChk(mUsrR, "서식등록", "D", True) = False Then Exit Sub
        ' An empty code means no form was loaded, so there is nothing to delete.
        If ecfKey.mrfCode = "" Then Exit Sub

        Dim mrfName As String = pelnodexModCommon.MRFormData.GetModel(ecfKey.mrfCode, "*", Nothing).name

        If CsMsg.Show("알림", ecfKey.Suname & "님 의 " & sFormat(ecfKey.Ymd, "0000년 00월 00일") & " " & mrfName & "을(를) 삭제하시겠습니까?", "예", "아니오", Nothing, 1) <> pelnodexModCommon.frmMessageBox.CsMessageResult.YES Then Exit Sub

        ' Uses the form code given to the constructor, together with the loaded record's Auto key.
        EMRFormData.HTML.Delete(Me.mrfCode, mUsrR, ecfKey.Auto)
        DataLoad()
    End Sub

    ''' <summary>
    ''' Both buttons share this handler; the sender's Name chooses a single bottom border or none.
    ''' </summary>
    Private Sub btnDraw_UnderLine_Click(sender As Object, e As EventArgs) Handles btnDraw_UnderLine.Click, btnRemove_UnderLine.Click
        Dim lineStyle = If(sender.Name = btnDraw_UnderLine.Name,
            FarPoint.Win.ComplexBorderSideStyle.Single, FarPoint.Win.ComplexBorderSideStyle.None)

        Dim control As New clsSpread.BorderController(Me.sprForm)
        control.DrawLine(clsSpread.BorderController.LinePosition.Bottom, lineStyle)
    End Sub

    Private Sub btnInfo_Click(sender As Object, e As EventArgs) Handles btnInfo.Click
        Navigate.Goto인적사항조회(True)
        ' Reloads so changed patient details appear in the form.
        DataLoad()
    End Sub
    Private Sub frm동의서편집_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.signController.Dispose()
    End Sub

    Private Sub btnImageChart_Click(sender As Object, e As EventArgs) Handles btnImageChart.Click
        SetView(True, False)
    End Sub

    Private Sub btnForm_Click(sender As Object, e As EventArgs) Handles btnForm.Click
        SetView(False, False)
    End Sub
    ''' <summary>
    ''' msgOK True means the canvas pages are rebuilt from the sheet. With no strokes and no stored
    ''' image, they are rebuilt without asking. If work exists, "새로 작성" (NO) rebuilds them and
    ''' "불러오기" keeps the current pages. reLoad True never rebuilds.
    ''' </summary>
    Sub SetView(showImageView As Boolean, Optional reLoad As Boolean = False)
        If showImageView Then
            Dim msgOK = canvasList.StrokesCount = 0 AndAlso ecfKey.imageExists = False
            If (reLoad) Then
                msgOK = False
            ElseIf (Not msgOK) Then
                msgOK = CsMsg.Show("확인", "작성된 이미지가 존재합니다. 불러오시겠습니까?",
                    "불러오기", "새로 작성", Nothing, 0) = pelnodexModCommon.frmMessageBox.CsMessageResult.NO
            End If
            flpnlForm.Visible = False
            btnForm.Visible = True
            drawEdit.Visible = True
            canvasList.Dock = DockStyle.Fill
            canvasList.BringToFront()
            If (msgOK) Then
                Dim helper As New clsSpread.SheetViewBitmapController(sprForm.Sheets(0))
                pelnodexControls.CsCanvas.Controller.MainController.Instance.SetBitmapList(helper.GetBitmapList().ToArray())
            End If
        Else
            flpnlForm.Visible = True
            btnForm.Visible = False
            drawEdit.Visible = False
            canvasList.SendToBack()
        End If
    End Sub
#Region "Drawing"
    ''' <summary>
    ''' The IInkCanvas members below pass toolbar commands from MainController straight to
    ''' canvasList.
    ''' </summary>
    Sub SetColor(color As Color) Implements pelnodexControls.CsCanvas.Interface.IInkCanvas.SetColor
        canvasList.SetColor(color)
    End Sub
    Sub SetEditingMode(mode As pelnodexControls.CsCanvas.Controller.CsEditingMode) Implements pelnodexControls.CsCanvas.Interface.IInkCanvas.SetEditingMode
        canvasList.EditingMode = mode
    End Sub
    Sub SetStrokeAction(strokeAction As pelnodexControls.CsCanvas.Controller.EStrokeAction) Implements pelnodexControls.CsCanvas.Interface.IInkCanvas.SetStrokeAction
        canvasList.SetStrokeAction(strokeAction)
    End Sub
    Sub SetThickness(width As Integer) Implements pelnodexControls.CsCanvas.Interface.IInkCanvas.SetThickness
        canvasList.SetThickness(width)
    End Sub
    Sub SetEraserShape(width As Integer) Implements pelnodexControls.CsCanvas.Interface.IInkCanvas.SetEraserShape
        canvasList.SetEraserShape(width)
    End Sub
    Sub GotoPrevPage() Implements pelnodexControls.CsCanvas.Interface.IInkCanvas.GotoPrevPage
        canvasList.GotoPrevPage()
    End Sub
    Sub GotoNextPage() Implements pelnodexControls.CsCanvas.Interface.IInkCanvas.GotoNextPage
        canvasList.GotoNextPage()
    End Sub
    Sub SetZoomFactor(zoomFactor As Single) Implements pelnodexControls.CsCanvas.Interface.IInkCanvas.SetZoomFactor
        canvasList.Zoom = zoomFactor
    End Sub
#End Region
End Class
