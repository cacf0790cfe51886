Imports pelnodexControls
Imports pelnodexModCommon
Imports pelnodexModComSpread.FPDelegates
Imports norneVik.modSurface
Imports pelnodexVarSetup
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class SpreadToBitmap
    Implements IDisposable
    Private ReadOnly mrfcode As String
    ''' <summary>
    ''' Each instance owns a hidden spread control that receives the form layout and data before it
    ''' is rendered. Dispose releases it.
    ''' </summary>
    Private ReadOnly spread As New FpSpread With {.LegacyBehaviors = LegacyBehaviors.dateFormatInResxCanBeForcedCultureIT Or
                       LegacyBehaviors.resolveFloatFontScaleFactor Or
                       LegacyBehaviors.increaseHeightToAccountForFocusRect Or
                       LegacyBehaviors.increaseWidthToAccountForFocusRect Or
                       LegacyBehaviors.keepDefaultFontDuringAdjustMethod,
                        .ButtonDrawMode = ButtonDrawModes.CurrentCell
                        }

    ''' <summary>
    ''' SetInfo writes the patient fields into the module-wide ecfKey, so creating an instance
    ''' replaces the chart and date that any other code reads from ecfKey.
    ''' </summary>
    Sub New(mrfcode As String, chart As String, ymd As String)
        Me.mrfcode = mrfcode
        SetInfo(chart, ymd)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        spread.Dispose()
    End Sub

    ''' <summary>
    ''' The form is reloaded into the spread on every call. Nothing is returned when loading fails;
    ''' otherwise only the first sheet is rendered to a bitmap.
    ''' </summary>
    Function GetBitmap() As Bitmap
        If OneFormLoad(mrfcode) = False Then Return Nothing
        Return New clsSpread.SheetViewBitmapController(spread.Sheets(0)).GetBitmap()
    End Function

    ''' <summary>
    ''' oneFormLoad : mrf_code에 해당하는 서식 불러오기
    ''' </summary>
    ''' <param name="mrfCode">동의서코드</param>
    ''' <param name="oldForm">이전서식으로 불러오는지 체크 : 참->이전서식스프레드, 거짓->새서식스프레드</param>
    Private Function OneFormLoad(mrfCode As String, Optional oldForm As Boolean = False) As Boolean
        Dim xmlFile = ""
        Dim fssFile = ""
        Try
            '1) 양식결과,내용 존재여부
            '2) 에디터사용, 폼파일불러오기
            Dim mrf = MRFormData.GetModel(mrfCode,
                "mrf_name, mrf_etc3, mrf_file, mrf_xml", Nothing)
            ' Returning here skips deletion, but at this point both file names are still empty, so
            ' no files have been created.
            If Not mrf.hasData Then Return False

            ecfKey.mrfCode = mrfCode
            ecfKey.mrfName = mrf.name
            ecfKey.Etc3 = mrf.etc3
            ecfKey.Auto = 0

            EMRFormData.SetEMRChartFormModel_Injuk(ecfKey)
            EMRFormData.SetEMRChartFormModel_It(ecfKey)

            fssFile = EMRFormData.FssFileCreate(mrf.file, mrfCode, ecfKey.Etc3)
            ' GetBitmap passes only the code, so oldForm is False and this branch runs for every
            ' bitmap.
            If Not oldForm Then
                EMRFormData.LoadFssFile(spread, fssFile, ecfKey.AllowCellOverFlow)
                xmlFile = EMRFormData.XmlFileCreate(mrfCode, mrf.xml)

                EMRFormData.HTML.LoadXmlFile(ecfKey, xmlFile, mrfCode, spread, "1", mUsrR,
                                             0, True, Nothing, ecfKey.Jinchal, ecfKey.Ymd, Nothing)

            End If

            ecfKey.Xml = mrf.xml

            OneFormLoad = True

        Catch ex As Exception
            ' Any exception is logged and the function reports False instead of throwing.
            modCommon.ErrLog2(ex.Message, True)
            EMRFormData.DeleteFiles(fssFile, xmlFile)
            OneFormLoad = False
        End Try

        '임시로 폼파일 폴더에 존재하는 불러왔던 파일들 삭제
        EMRFormData.DeleteFiles(fssFile, xmlFile)
    End Function

End Class

Module modSurface
    ''' <summary>
    ''' This is shared state that SetInfo and OneFormLoad write to, Clear_MrfCode partly blanks, and
    ''' Logout replaces with a new model.
    ''' </summary>
    Public ecfKey As EMRChartFormsModel
    Public Sub SetInfo(chart As String, ymd As String)
        Dim wj = clsWj.GetChartInfoModel(chart, ymd)

        With ecfKey
            .Saup = wj.saup
            .Chart = chart
            .Suname = wj.suName
            .Ymd = ymd
            .Yuhyung = wj.yuhyung
            .Jinchal = wj.jinchal
            .Weibgu = wj.weibgu
            .Sex = wj.sex
            .Nai = wj.age
        End With
    End Sub

    Public mUsrR As clsVarSetup.userRecord
    Public Sub Clear_MrfCode()
        With ecfKey
            .mrfCode = Nothing
            .mrfName = Nothing
        End With
    End Sub

    Public Property IsLoadedFromWPF As Boolean = False
End Module

Public Class Navigate
    ''' <summary>
    ''' Forms are kept in opening order, so the last item is the newest. The FormClosed handler
    ''' removes a form even when it is closed outside CloseForms.
    ''' </summary>
    Public Shared formList As New List(Of Form)
    Public Shared Sub FormAdd(frm As Form)
        formList.Add(frm)
        AddHandler frm.FormClosed, Sub() formList.Remove(frm)
    End Sub
    Public Shared ReadOnly Property NowForm As Form
        Get
            ' This requires at least one registered form; an empty list makes the index -1 and
            ' throws.
            Return formList(formList.Count - 1)
        End Get
    End Property
    Public Shared Sub Logout()
        CloseForms(0)
        ecfKey = New EMRChartFormsModel
        mUsrR = New clsVarSetup.userRecord
    End Sub
    ''' <summary>
    ''' The loop walks backward so that removals do not shift indexes that are still to be visited.
    ''' With three forms and toIndex 1, indexes 2 and 1 are closed and index 0 is kept. Remove
    ''' returns False without error if the FormClosed handler has already removed the form.
    ''' </summary>
    Private Shared Sub CloseForms(toIndex As Integer)
        If toIndex <= 1 Then Clear_MrfCode()
        For idx = formList.Count - 1 To toIndex Step -1
            Dim f = formList(idx)
            f.Close()
            f.Dispose()
            formList.Remove(f)
        Next
    End Sub
    Public Shared Sub GotoMain(Optional chart As String = Nothing, Optional ymd As String = Nothing)
        ' The default is today's date as an eight-digit yyyyMMdd string.
        If ymd = Nothing Then ymd = Date.Now.ToString("yyyyMMdd")
        ' Comparing with Nothing treats an empty string as Nothing too, so an empty chart keeps
        ' the current patient in ecfKey.
        If chart <> Nothing Then SetInfo(chart, ymd)
        CloseForms(1)
    End Sub
    ''' <summary>
    ''' Opens the dialog modally and returns its chartSelected flag, which is read before the form
    ''' is disposed.
    ''' </summary>
    Public Shared Function Goto인적사항조회(Optional showPatientInfo As Boolean = False) As Boolean
        Dim frm = New frm인적사항조회()
        frm.u_info.Visible = showPatientInfo
        FormAdd(frm)
        frm.ShowDialog()
        Dim result = frm.chartSelected
        frm.Dispose()
        Return result
    End Function
    Public Shared Sub GotoSetting()
        Dim frm = New frm환경설정()
        FormAdd(frm)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Public Shared Sub Goto동의서편집(mrfCode As String)
        Dim frm = New frm동의서편집(mrfCode)
        FormAdd(frm)
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class

Public Class MainForm
    Inherits FormLoadBase

    Public Sub New(mUsrR As clsVarSetup.userRecord, chart As String, ymd As String)
        MyBase.New(mUsrR, chart, ymd)
    End Sub

    ''' <summary>
    ''' Shows frmMain modally and disposes it after it closes.
    ''' </summary>
    Public Sub Show()
        Dim frm = New frmMain()
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class

Public Interface IForm
    Sub DataLoad()
End Interface

Public Interface IPromiseSearch
    Sub SetController(promiseSearchController As PromiseSearchController)
    Sub LoadData(list As List(Of MrsoModel))
End Interface
