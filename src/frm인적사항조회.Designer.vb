<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm인적사항조회
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim FlatFocusIndicatorRenderer1 As FarPoint.Win.Spread.FlatFocusIndicatorRenderer = New FarPoint.Win.Spread.FlatFocusIndicatorRenderer()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm인적사항조회))
        Me.UserTitle1 = New userTitle()
        Me.txtSearch = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.spr = New FarPoint.Win.Spread.FpSpread()
        Me.spr_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.u_info = New userInfo()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.spr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.UserTitle1.Size = New System.Drawing.Size(858, 37)
        Me.UserTitle1.TabIndex = 2
        Me.UserTitle1.Title = "인적사항조회"
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.txtSearch.Border.Class = "TextBoxBorder"
        Me.txtSearch.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSearch.Font = New System.Drawing.Font("맑은 고딕", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(3, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.PreventEnterBeep = True
        Me.txtSearch.Size = New System.Drawing.Size(852, 35)
        Me.txtSearch.TabIndex = 3
        Me.txtSearch.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty
        Me.txtSearch.WatermarkText = "ex) 차트번호, 이름, 생년월일 등 입력하여 조회하세요."
        '
        'spr
        '
        Me.spr.AccessibleDescription = "spr, Sheet1, Row 0, Column 0, "
        Me.spr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spr.FocusRenderer = FlatFocusIndicatorRenderer1
        Me.spr.Font = New System.Drawing.Font("맑은 고딕", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        '
        '
        '
        Me.spr.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spr.HorizontalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.spr.HorizontalScrollBar.TabIndex = 38
        Me.spr.Location = New System.Drawing.Point(3, 40)
        Me.spr.Name = "spr"
        Me.spr.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Sheet1})
        Me.spr.Size = New System.Drawing.Size(852, 348)
        Me.spr.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.spr.TabIndex = 4
        '
        '
        '
        Me.spr.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.spr.VerticalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.spr.VerticalScrollBar.TabIndex = 39
        '
        'spr_Sheet1
        '
        Me.spr_Sheet1.Reset()
        Me.spr_Sheet1.SheetName = "Sheet1"
        ' Formulas and custom names must be loaded with R1C1 reference style
        Me.spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_Sheet1.ColumnCount = 9
        Me.spr_Sheet1.RowCount = 1
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "차트번호"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "수진자명"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "성"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "나이"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "유형"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "진료실"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "생년월일"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "전화번호"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "휴대전화"
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        Me.spr_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.spr_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.Columns.Get(0).Label = "차트번호"
        Me.spr_Sheet1.Columns.Get(0).Locked = True
        Me.spr_Sheet1.Columns.Get(0).Tag = "차트번호"
        Me.spr_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(0).Width = 105.0!
        Me.spr_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.spr_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_Sheet1.Columns.Get(1).Label = "수진자명"
        Me.spr_Sheet1.Columns.Get(1).Locked = True
        Me.spr_Sheet1.Columns.Get(1).Tag = "수진자명"
        Me.spr_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(1).Width = 113.0!
        Me.spr_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.spr_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.Columns.Get(2).Label = "성"
        Me.spr_Sheet1.Columns.Get(2).Locked = True
        Me.spr_Sheet1.Columns.Get(2).Tag = "성"
        Me.spr_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(2).Width = 38.0!
        Me.spr_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.spr_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.Columns.Get(3).Label = "나이"
        Me.spr_Sheet1.Columns.Get(3).Locked = True
        Me.spr_Sheet1.Columns.Get(3).Tag = "나이"
        Me.spr_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(3).Width = 57.0!
        Me.spr_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.spr_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.Columns.Get(4).Label = "유형"
        Me.spr_Sheet1.Columns.Get(4).Locked = True
        Me.spr_Sheet1.Columns.Get(4).Tag = "유형"
        Me.spr_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(4).Width = 65.0!
        Me.spr_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.spr_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_Sheet1.Columns.Get(5).Label = "진료실"
        Me.spr_Sheet1.Columns.Get(5).Locked = True
        Me.spr_Sheet1.Columns.Get(5).Tag = "진료실"
        Me.spr_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(5).Width = 130.0!
        Me.spr_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.spr_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.Columns.Get(6).Label = "생년월일"
        Me.spr_Sheet1.Columns.Get(6).Tag = "생년월일"
        Me.spr_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(6).Width = 120.0!
        Me.spr_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.spr_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_Sheet1.Columns.Get(7).Label = "전화번호"
        Me.spr_Sheet1.Columns.Get(7).Tag = "전화번호"
        Me.spr_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(7).Width = 120.0!
        Me.spr_Sheet1.Columns.Get(8).CellType = TextCellType9
        Me.spr_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_Sheet1.Columns.Get(8).Label = "휴대전화"
        Me.spr_Sheet1.Columns.Get(8).Tag = "휴대전화"
        Me.spr_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(8).Width = 140.0!
        Me.spr_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.spr_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.spr_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.spr_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.spr_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.Rows.Default.Height = 35.0!
        Me.spr_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.spr_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.spr_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.spr_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'u_info
        '
        Me.u_info.Age = Nothing
        Me.u_info.BackColor = System.Drawing.Color.White
        Me.u_info.Chart = ""
        Me.u_info.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.u_info.Jinchal = Nothing
        Me.u_info.Location = New System.Drawing.Point(0, 428)
        Me.u_info.Name = "u_info"
        Me.u_info.Sex = Nothing
        Me.u_info.ShowButtonOfSearch = False
        Me.u_info.Size = New System.Drawing.Size(858, 148)
        Me.u_info.SuName = ""
        Me.u_info.TabIndex = 5
        Me.u_info.Ymd = Nothing
        Me.u_info.Yuhyung = Nothing
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtSearch)
        Me.Panel1.Controls.Add(Me.spr)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(858, 391)
        Me.Panel1.TabIndex = 6
        '
        'frm인적사항조회
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(858, 576)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.u_info)
        Me.Controls.Add(Me.UserTitle1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm인적사항조회"
        Me.Text = "frmInjukSearch"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.spr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UserTitle1 As userTitle
    Friend WithEvents txtSearch As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents spr As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents u_info As norneVik.userInfo
    Friend WithEvents Panel1 As Panel
End Class
