' Shows a searchable, paged list of patient records in a spread sheet and lets the user pick one.
' The list loads when the form opens and reloads from the first page on every change to the search
' box. Scrolling to the last loaded row fetches the next 50 rows with the same filter. Clicking a
' row passes that row's chart to SetInfo with today's date, sets chartSelected and closes the
' form.
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.WjData

Public Class frm인적사항조회
    Private Const spreadViewCount As Integer = 50
    Private Sub frm인적사항조회_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.u_info.Visible Then Me.u_info.SetData()
        Me.ListLoad()
    End Sub

    Private ReadOnly Property sv As FarPoint.Win.Spread.SheetView
        Get
            Return Me.spr.ActiveSheet
        End Get
    End Property
    ''' <summary>
    ''' Empty or Nothing text gives Nothing, so no filter is added. Otherwise it builds an AND group
    ''' that starts from the always-false 1&lt;&gt;1, so every real condition can be joined with OR.
    ''' </summary>
    Private Function GetWhereQueryFromSearchText(searchText As String) As String
        Dim result As String = Nothing


        If searchText <> "" Then
            Dim IsNumericSearchText = IsNumeric(searchText)
            Dim KeyColumn = Function(columnName As Object) String.Format("REPLACE(REPLACE(REPLACE({0}, '.', ''), '-', ''), '/', '')", columnName)
            ' Numeric text also matches the chart exactly, padded to eight digits, e.g. "123"
            ' becomes "00000123".
            Dim SearchText8 As String = sFormat(searchText, "00000000")
            ' Dots, dashes and slashes are removed here and from the phone columns, so "010-1234"
            ' matches a stored "010.1234..." number.
            Dim SearchText8TrimStr = SqlStr(searchText?.Replace(".", "")?.Replace("-", "")?.Replace("/", ""), 0)
            searchText = SqlStr(searchText, 0)

            Dim TmpOrChart = If(IsNumericSearchText, $"OR wj_chart = '{SearchText8}'", "")

            result = $"
AND (1<>1 
     {TmpOrChart}
     OR wj_suname LIKE '%{searchText}%'
     OR {KeyColumn("wj_tel")} LIKE '%{SearchText8TrimStr}%'
     OR {KeyColumn("wj_hptel")} LIKE '%{SearchText8TrimStr}%'
     OR wj_birthday LIKE '%{searchText}%'
)"
        End If


        Return result
    End Function

    Private Sub ListLoad(Optional searchText As String = Nothing, Optional pageIndex As Integer = 0)
        Dim whereQuery = GetWhereQueryFromSearchText(searchText)
        ' Page 0 starts a new list; later pages add to the rows already shown.
        If pageIndex = 0 Then Me.sv.RowCount = 0

        ' The LIMIT offset skips earlier pages, e.g. page 2 reads rows 100 to 149.
        Dim list = GetList(Nothing, "wj_chart, wj_suname, wj_jinchal, wj_sex, wj_birthday, wj_tel, wj_hptel", $"{whereQuery} ORDER BY wj_chart LIMIT {pageIndex * spreadViewCount}, {spreadViewCount}", False)

        Dim idx = Me.sv.RowCount - 1

        With Me
            .sv.RowCount += list.Count
            For Each data As WjModel In list
                idx += 1
                With .sv
                    ' Column 0's Tag keeps the whole model for spr_CellClick.
                    .Cells(idx, 0).Tag = data
                    .Cells(idx, .Columns("차트번호").Index).Value = data.chart
                    .Cells(idx, .Columns("수진자명").Index).Value = data.suname
                    .Cells(idx, .Columns("진료실").Index).Value = $"{data.jinchal} {modCommon.jinchalMyungSeek2(data.jinchal, ecfKey.Ymd, "", "", "", "")}"
                    .Cells(idx, .Columns("성").Index).Value = data.sex
                    ' The age is the numeric value of the first three characters of AgeCalculate's
                    ' result.
                    .Cells(idx, .Columns("나이").Index).Value = Val(Strings.Left(AgeCalculate(ecfKey.Ymd, data.birthday), 3))
                    .Cells(idx, .Columns("유형").Index).Value = CodeMyungSeek("유형", BhData.GetModel_LastYmd(data.chart, ecfKey.Ymd, "bh_yuhyung").yuhyung, False, "", False)
                    .Cells(idx, .Columns("생년월일").Index).Value = sFormat(data.birthday, "0000-00-00")
                    .Cells(idx, .Columns("전화번호").Index).Value = data.tel
                    .Cells(idx, .Columns("휴대전화").Index).Value = data.hptel
                End With
            Next
        End With

    End Sub

    Private Sub spr_TopChange(sender As Object, e As FarPoint.Win.Spread.TopChangeEventArgs) Handles spr.TopChange
        Dim bottomRowIndex = Me.spr.GetViewportBottomRow(0)
        ' The bottom row index is zero-based, so the last loaded row is RowCount - 1.
        If Me.sv.RowCount = bottomRowIndex + 1 Then
            ' The page index is rows loaded divided by 50, rounded up so a partly filled last page is not read
            ' again. For example, 100 rows gives page 2, and 120 rows page 3.
            Dim pageIdx = Math.Ceiling(Me.sv.RowCount / spreadViewCount)
            ' The current trimmed search text is passed so added pages keep the same filter.
            Me.ListLoad(searchText:=Me.txtSearch.Text?.Trim, pageIndex:=pageIdx)
        End If
    End Sub

    ''' <summary>
    ''' Set just before the form closes on a row click, so it stays False if the form is closed
    ''' another way.
    ''' </summary>
    Public chartSelected As Boolean = False

    Private Sub spr_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr.CellClick
        ' Header clicks and clicks on an empty sheet do nothing.
        If Not e.ColumnHeader AndAlso Me.sv.RowCount <> 0 Then
            Dim selectedModel = CType(Me.sv.Cells(e.Row, 0).Tag, WjModel)

            SetInfo(selectedModel.chart, Date.Now.ToString("yyyyMMdd"))
            chartSelected = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Each edit reloads from page 0, clearing the rows shown so far.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        Me.ListLoad(searchText:=Me.txtSearch.Text?.Trim)
    End Sub

    Private Sub frm인적사항조회_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.txtSearch.Focus()
    End Sub
End Class
