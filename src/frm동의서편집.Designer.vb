<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm동의서편집
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm동의서편집))
        Me.sprForm = New FarPoint.Win.Spread.FpSpread()
        Me.sprForm_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.flpnl = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnInfo = New DevComponents.DotNetBar.ButtonX()
        Me.dtiYmd = New norneVik.UserDateTimeInput()
        Me.flpnlForm = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnImageChart = New DevComponents.DotNetBar.ButtonX()
        Me.btnDraw_UnderLine = New DevComponents.DotNetBar.ButtonX()
        Me.btnRemove_UnderLine = New DevComponents.DotNetBar.ButtonX()
        Me.btnAttr = New DevComponents.DotNetBar.ButtonX()
        Me.btnForm = New DevComponents.DotNetBar.ButtonX()
        Me.drawEdit = New pelnodexControls.CsCanvas.SubControl.InkCanvasDrawingEditor()
        Me.chkComplete = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btnDelete = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.UserTitle1 = New norneVik.userTitle()
        Me.canvasList = New pelnodexControls.CsCanvas.CsInkCanvasList()
        CType(Me.sprForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprForm_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.flpnl.SuspendLayout()
        CType(Me.dtiYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpnlForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'sprForm
        '
        Me.sprForm.AccessibleDescription = ""
        Me.sprForm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprForm.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprForm.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprForm.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.sprForm.Location = New System.Drawing.Point(0, 70)
        Me.sprForm.Name = "sprForm"
        Me.sprForm.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprForm_Sheet1})
        Me.sprForm.Size = New System.Drawing.Size(968, 574)
        Me.sprForm.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.sprForm.TabIndex = 2
        Me.sprForm.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprForm.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprForm.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        '
        'sprForm_Sheet1
        '
        Me.sprForm_Sheet1.Reset()
        Me.sprForm_Sheet1.SheetName = "Sheet1"
        Me.sprForm_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprForm_Sheet1.ColumnCount = 0
        Me.sprForm_Sheet1.RowCount = 0
        Me.sprForm_Sheet1.ActiveColumnIndex = -1
        Me.sprForm_Sheet1.ActiveRowIndex = -1
        Me.sprForm_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprForm_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprForm_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprForm_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.sprForm_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprForm_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprForm_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprForm_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.sprForm_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprForm_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprForm_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprForm_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.sprForm_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprForm_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprForm_Sheet1.DefaultStyle.Locked = False
        Me.sprForm_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprForm_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprForm_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprForm_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprForm_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.sprForm_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprForm_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprForm_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprForm_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.sprForm_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprForm_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprForm_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprForm_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprForm_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.sprForm_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprForm_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprForm_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprForm_Sheet1.SheetCornerStyle.Locked = False
        Me.sprForm_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.sprForm_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprForm_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprForm_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.flpnl)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(968, 33)
        Me.Panel1.TabIndex = 3
        '
        'flpnl
        '
        Me.flpnl.Controls.Add(Me.btnInfo)
        Me.flpnl.Controls.Add(Me.dtiYmd)
        Me.flpnl.Controls.Add(Me.flpnlForm)
        Me.flpnl.Controls.Add(Me.btnForm)
        Me.flpnl.Controls.Add(Me.drawEdit)
        Me.flpnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpnl.Location = New System.Drawing.Point(0, 0)
        Me.flpnl.Name = "flpnl"
        Me.flpnl.Size = New System.Drawing.Size(968, 33)
        Me.flpnl.TabIndex = 8
        Me.flpnl.WrapContents = False
        '
        'btnInfo
        '
        Me.btnInfo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnInfo.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnInfo.Location = New System.Drawing.Point(3, 3)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(36, 29)
        Me.btnInfo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnInfo.Symbol = ChrW(&HF007)
        Me.btnInfo.SymbolSize = 22.0!
        Me.btnInfo.TabIndex = 2
        '
        'dtiYmd
        '
        Me.dtiYmd.AllowEmptyState = False
        '
        '
        '
        Me.dtiYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtiYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiYmd.ButtonDropDown.Enabled = False
        Me.dtiYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtiYmd.ButtonDropDown.Visible = True
        Me.dtiYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtiYmd.IsInputReadOnly = True
        Me.dtiYmd.IsPopupCalendarOpen = False
        Me.dtiYmd.Location = New System.Drawing.Point(45, 3)
        '
        '
        '
        Me.dtiYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtiYmd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtiYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiYmd.MonthCalendar.DaySize = New System.Drawing.Size(64, 40)
        Me.dtiYmd.MonthCalendar.DisplayMonth = New Date(2021, 5, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtiYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground2
        Me.dtiYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtiYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBackground
        Me.dtiYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtiYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtiYmd.Name = "dtiYmd"
        Me.dtiYmd.Size = New System.Drawing.Size(125, 27)
        Me.dtiYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtiYmd.TabIndex = 1
        Me.dtiYmd.Value = New Date(2022, 2, 22, 17, 54, 57, 324)
        '
        'flpnlForm
        '
        Me.flpnlForm.AutoSize = True
        Me.flpnlForm.Controls.Add(Me.btnImageChart)
        Me.flpnlForm.Controls.Add(Me.btnDraw_UnderLine)
        Me.flpnlForm.Controls.Add(Me.btnRemove_UnderLine)
        Me.flpnlForm.Controls.Add(Me.btnAttr)
        Me.flpnlForm.Location = New System.Drawing.Point(173, 0)
        Me.flpnlForm.Margin = New System.Windows.Forms.Padding(0)
        Me.flpnlForm.Name = "flpnlForm"
        Me.flpnlForm.Size = New System.Drawing.Size(250, 33)
        Me.flpnlForm.TabIndex = 7
        Me.flpnlForm.WrapContents = False
        '
        'btnImageChart
        '
        Me.btnImageChart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnImageChart.BackColor = System.Drawing.Color.Tomato
        Me.btnImageChart.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnImageChart.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnImageChart.Location = New System.Drawing.Point(1, 3)
        Me.btnImageChart.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnImageChart.Name = "btnImageChart"
        Me.btnImageChart.Size = New System.Drawing.Size(40, 27)
        Me.btnImageChart.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnImageChart.Symbol = ChrW(&HF044)
        Me.btnImageChart.TabIndex = 7
        Me.btnImageChart.TextColor = System.Drawing.Color.White
        '
        'btnDraw_UnderLine
        '
        Me.btnDraw_UnderLine.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDraw_UnderLine.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.btnDraw_UnderLine.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnDraw_UnderLine.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnDraw_UnderLine.Location = New System.Drawing.Point(43, 3)
        Me.btnDraw_UnderLine.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnDraw_UnderLine.Name = "btnDraw_UnderLine"
        Me.btnDraw_UnderLine.Size = New System.Drawing.Size(40, 27)
        Me.btnDraw_UnderLine.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnDraw_UnderLine.Symbol = ChrW(&HF035)
        Me.btnDraw_UnderLine.TabIndex = 5
        Me.btnDraw_UnderLine.TextColor = System.Drawing.Color.White
        '
        'btnRemove_UnderLine
        '
        Me.btnRemove_UnderLine.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnRemove_UnderLine.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.btnRemove_UnderLine.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnRemove_UnderLine.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnRemove_UnderLine.Location = New System.Drawing.Point(85, 3)
        Me.btnRemove_UnderLine.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnRemove_UnderLine.Name = "btnRemove_UnderLine"
        Me.btnRemove_UnderLine.Size = New System.Drawing.Size(40, 27)
        Me.btnRemove_UnderLine.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnRemove_UnderLine.Symbol = ChrW(&HF0D0)
        Me.btnRemove_UnderLine.TabIndex = 6
        Me.btnRemove_UnderLine.TextColor = System.Drawing.Color.White
        '
        'btnAttr
        '
        Me.btnAttr.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnAttr.BackColor = System.Drawing.Color.ForestGreen
        Me.btnAttr.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnAttr.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnAttr.Location = New System.Drawing.Point(127, 3)
        Me.btnAttr.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.btnAttr.Name = "btnAttr"
        Me.btnAttr.Size = New System.Drawing.Size(122, 27)
        Me.btnAttr.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnAttr.TabIndex = 8
        Me.btnAttr.Text = "약속코드조회"
        Me.btnAttr.TextColor = System.Drawing.Color.White
        Me.btnAttr.Visible = False
        '
        'btnForm
        '
        Me.btnForm.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnForm.BackColor = System.Drawing.Color.Tomato
        Me.btnForm.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnForm.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnForm.Location = New System.Drawing.Point(426, 3)
        Me.btnForm.Name = "btnForm"
        Me.btnForm.Size = New System.Drawing.Size(40, 27)
        Me.btnForm.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnForm.Symbol = ChrW(&HF0F6)
        Me.btnForm.TabIndex = 9
        Me.btnForm.TextColor = System.Drawing.Color.White
        Me.btnForm.Visible = False
        '
        'drawEdit
        '
        Me.drawEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.drawEdit.Location = New System.Drawing.Point(469, 0)
        Me.drawEdit.Margin = New System.Windows.Forms.Padding(0)
        Me.drawEdit.Name = "drawEdit"
        Me.drawEdit.Size = New System.Drawing.Size(620, 33)
        Me.drawEdit.TabIndex = 10
        Me.drawEdit.Visible = False
        '
        'chkComplete
        '
        Me.chkComplete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkComplete.AutoSize = True
        '
        '
        '
        Me.chkComplete.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkComplete.CheckSignSize = New System.Drawing.Size(20, 20)
        Me.chkComplete.Font = New System.Drawing.Font("맑은 고딕", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkComplete.Location = New System.Drawing.Point(667, 5)
        Me.chkComplete.Name = "chkComplete"
        Me.chkComplete.Size = New System.Drawing.Size(68, 26)
        Me.chkComplete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkComplete.TabIndex = 4
        Me.chkComplete.Text = "완료"
        Me.chkComplete.TextColor = System.Drawing.Color.Red
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.Maroon
        Me.btnDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnDelete.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(817, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 31)
        Me.btnDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "삭제"
        Me.btnDelete.TextColor = System.Drawing.Color.White
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.DarkGreen
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSave.Font = New System.Drawing.Font("맑은 고딕", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSave.Location = New System.Drawing.Point(739, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 31)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "저장"
        Me.btnSave.TextColor = System.Drawing.Color.White
        '
        'UserTitle1
        '
        Me.UserTitle1.BackColor = System.Drawing.Color.Transparent
        Me.UserTitle1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UserTitle1.Font = New System.Drawing.Font("맑은 고딕", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.UserTitle1.Location = New System.Drawing.Point(0, 0)
        Me.UserTitle1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UserTitle1.Name = "UserTitle1"
        Me.UserTitle1.ShowBackButton = True
        Me.UserTitle1.ShowSettingButton = False
        Me.UserTitle1.Size = New System.Drawing.Size(968, 37)
        Me.UserTitle1.TabIndex = 1
        Me.UserTitle1.Title = "동의서"
        '
        'canvasList
        '
        Me.canvasList.Location = New System.Drawing.Point(0, 70)
        Me.canvasList.Name = "canvasList"
        Me.canvasList.Page = 1
        Me.canvasList.SelectedCanvas = Nothing
        Me.canvasList.SelectedIndex = -1
        Me.canvasList.Size = New System.Drawing.Size(319, 236)
        Me.canvasList.TabIndex = 6
        Me.canvasList.Zoom = 1.0!
        '
        'frm동의서편집
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(968, 644)
        Me.Controls.Add(Me.canvasList)
        Me.Controls.Add(Me.chkComplete)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.sprForm)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.UserTitle1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm동의서편집"
        Me.Text = "frmHTML"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.sprForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprForm_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.flpnl.ResumeLayout(False)
        Me.flpnl.PerformLayout()
        CType(Me.dtiYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpnlForm.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents UserTitle1 As userTitle
    Friend WithEvents sprForm As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprForm_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents dtiYmd As norneVik.UserDateTimeInput
    Friend WithEvents chkComplete As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btnDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnInfo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnDraw_UnderLine As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnRemove_UnderLine As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnImageChart As DevComponents.DotNetBar.ButtonX
    Friend WithEvents flpnl As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpnlForm As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents canvasList As pelnodexControls.CsCanvas.CsInkCanvasList
    Friend WithEvents btnForm As DevComponents.DotNetBar.ButtonX
    Friend WithEvents drawEdit As pelnodexControls.CsCanvas.SubControl.InkCanvasDrawingEditor
    Friend WithEvents btnAttr As DevComponents.DotNetBar.ButtonX
End Class
