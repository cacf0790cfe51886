Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread
Imports pelnodexModCommon
Imports pelnodexVarSetup.clsVarSetup
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test data on MariaDB (through the schema's tables) and driving of the modal screens: a step waits for its form
''' to be shown, acts on it, and a failure inside a step closes every form and is rethrown by Run.
''' </summary>
Module TestKit
    Public ReadOnly Doctor As New userRecord With {.ID = "doctor", .Part = "9"}
    Public ReadOnly Nurse As New userRecord With {.ID = "nurse", .Part = "1"}
    Private failure As Exception
    Private ReadOnly pending As New List(Of Timer)

    Function Ymd(Optional days As Integer = 0) As String
        Return Date.Today.AddDays(days).ToString("yyyyMMdd")
    End Function

    Function Sql(text As String, ParamArray values As Object()) As Object
        Dim ps = values.Select(Function(v, i) New MySqlParameter("@p" & i, v)).ToArray()
        Return MySqlHelper.ExecuteScalar(modCommon.myCon, text, ps)
    End Function

    ''' <summary>Empties every table the tests write, and resets the shared state of the screens.</summary>
    Sub ResetDb()
        For Each t In {"mrform", "mrattr", "mrattrsitem", "mrso", "wj", "bh", "jinchal", "userauth", "emrchartforms", "tabletload"}
            Sql("DELETE FROM " & t)
        Next
        Dim perForm = Sql("SELECT GROUP_CONCAT(table_name) FROM information_schema.tables WHERE table_schema = DATABASE() AND table_name LIKE 'emrf%' AND table_name <> 'emrform'")
        If Not IsDBNull(perForm) AndAlso perForm IsNot Nothing Then Sql("DROP TABLE " & perForm)
        norneVik.Navigate.Logout()
        Sql("INSERT INTO userauth VALUES ('doctor', '서식등록', 1, 1), ('nurse', '서식등록', 1, 1)")
        AddPatient("00000001", "홍길동", "19800101", "02-123-4567", "010-1234-5678")
    End Sub

    Sub AddPatient(chart As String, name As String, birthday As String, tel As String, hptel As String)
        Sql("INSERT INTO wj VALUES (@p0, @p1, '01', 'M', @p2, @p3, @p4, '', '')", chart, name, birthday, tel, hptel)
    End Sub

    ''' <summary>
    ''' Stores a consent form whose template has a name cell (0,1), a promise-code cell (1,1) and a signature cell
    ''' (2,1), with their attributes and the promise codes.
    ''' </summary>
    Sub AddForm(code As String, name As String, Optional kind As String = "동의서", Optional users As String = "")
        Using spread As New FpSpread
            Dim sheet = spread.Sheets(0)
            sheet.RowCount = 3
            sheet.ColumnCount = 2
            sheet.Columns(1).Width = 200
            sheet.Rows(1).Height = 60
            sheet.Rows(2).Height = 60
            sheet.Cells(0, 0).Value = "성명"
            sheet.Cells(0, 1).Tag = "A_NAME"
            sheet.Cells(1, 0).Value = "설명"
            sheet.Cells(1, 1).Tag = "A_PROMISE"
            sheet.Cells(2, 0).Value = "서명"
            sheet.Cells(2, 1).Tag = "A_SIGN"
            Dim path = IO.Path.GetTempFileName()
            spread.Save(path)
            Sql("INSERT INTO mrform VALUES (@p0, @p1, @p2, '', @p3, @p4, '')", code, name, kind, users, IO.File.ReadAllBytes(path))
            IO.File.Delete(path)
        End Using
        Sql("INSERT IGNORE INTO mrattr VALUES ('A_NAME', 'suname', 'TEXT'), ('A_PROMISE', '설명', 'TEXT'), ('A_SIGN', 'PATIENT_SIGN', 'IMAGE')")
        If CLng(Sql("SELECT COUNT(*) FROM mrattrsitem")) = 0 Then Sql("INSERT INTO mrattrsitem (mrai_code, mrai_item) VALUES ('A_PROMISE', '약속코드조회')")
        Sql("INSERT INTO mrso (mrso_mrfcode, mrso_attrcode, mrso_code, mrso_text) VALUES (@p0, 'A_PROMISE', 'P1', '설명 들었습니다.'), (@p0, 'A_PROMISE', 'P2', '마취 설명 들었습니다.')", code)
    End Sub

    ''' <summary>Runs start (which shows a modal screen); the steps registered before act on the screens.</summary>
    Sub Run(start As Action)
        failure = Nothing
        ' A screen still open after 60 s fails the run instead of hanging it.
        Dim watchdog As New Timer With {.Interval = 60000}
        AddHandler watchdog.Tick, Sub() Fail(New TimeoutException("the screens were not closed"))
        watchdog.Start()
        Try
            start()
        Finally
            ' Steps still waiting belong to this run only.
            watchdog.Dispose()
            pending.ForEach(Sub(t) t.Dispose())
            pending.Clear()
        End Try
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Once a T is shown, runs act on it; after 15 s without one, fails and closes every form.</summary>
    Sub OnShown(Of T As Form)(act As Action(Of T), Optional [when] As Func(Of T, Boolean) = Nothing)
        Dim timer As New Timer With {.Interval = 50}
        Dim started = Now
        AddHandler timer.Tick,
            Sub()
                Dim form = Application.OpenForms.OfType(Of T).LastOrDefault(Function(f) f.Visible AndAlso ([when] Is Nothing OrElse [when](f)))
                If form Is Nothing AndAlso (Now - started).TotalSeconds < 15 Then Return
                timer.Dispose()
                pending.Remove(timer)
                Try
                    If form Is Nothing Then Throw New TimeoutException(GetType(T).Name & " was not shown")
                    act(form)
                Catch ex As Exception
                    Fail(ex)
                End Try
            End Sub
        pending.Add(timer)
        timer.Start()
    End Sub

    ''' <summary>Keeps the first failure of the run and closes every form, so the run ends.</summary>
    Private Sub Fail(ex As Exception)
        If failure Is Nothing Then failure = ex
        For Each f In Application.OpenForms.Cast(Of Form).Reverse().ToList()
            f.Close()
        Next
    End Sub

    ''' <summary>Answers the next message box with its button n (1 = YES, 2 = NO) and hands its text to seen.</summary>
    Sub OnMessage(n As Integer, Optional seen As Action(Of String) = Nothing)
        OnShown(Of Form)(Sub(box)
                             seen?.Invoke(box.Controls.Find("lblText", True)(0).Text)
                             CType(box.Controls.Find("btn" & n, True)(0), Button).PerformClick()
                         End Sub, Function(f) f.Name = "frmMessageBox")
    End Sub

    Function Find(Of T As Control)(parent As Control, name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>A left click on cell (row, col) of the spread, as the mouse gives it.</summary>
    Sub ClickCell(spread As FpSpread, row As Integer, col As Integer)
        Dim bounds As Rectangle = Invoke(spread, "CellBounds", row, col, 1, 1)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, bounds.X + 3, bounds.Y + 3, 0)
        Invoke(spread, "OnMouseDown", e)
        Invoke(spread, "OnMouseUp", e)
    End Sub

    ''' <summary>Calls a non-public method, as a mouse or a timer would.</summary>
    Function Invoke(target As Object, name As String, ParamArray args As Object()) As Object
        Dim m = target.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).
            First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Return m.Invoke(target, args)
    End Function

    ''' <summary>A mouse stroke through the points on a control.</summary>
    Sub Stroke(target As Control, ParamArray points As Point())
        Invoke(target, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, points(0).X, points(0).Y, 0))
        For Each p In points
            Invoke(target, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, p.X, p.Y, 0))
        Next
        Invoke(target, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, points.Last().X, points.Last().Y, 0))
    End Sub
End Module
