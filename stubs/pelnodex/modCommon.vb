' Stand-in for the EMR maker's framework (not available here): common helpers on MariaDB through MySql.Data.
Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports pelnodexVarSetup.clsVarSetup

Namespace pelnodexModCommon
    Public Module modCommon
        ' Connection string: NORNEVIK_DB when set, else the local database; with CollationFix for MariaDB 10.10+.
        Public myCon As String = If(Environment.GetEnvironmentVariable("NORNEVIK_DB"),
            "Server=localhost;Database=nornevik;Uid=norne;Pwd=norne;CharSet=utf8mb4;SslMode=None") &
            ";CommandInterceptors=pelnodexModCommon.CollationFix, pelnodex"

        ' Creates each missing table like its template.
        Public Sub TableCreate(con As String, list As List(Of CreateTableRecord))
            For Each t In list
                MySqlHelper.ExecuteNonQuery(con, $"CREATE TABLE IF NOT EXISTS {Tbl(t.TableName)} LIKE {Tbl(t.Template)}")
            Next
        End Sub

        ' True when the table exists (after creating it like template when create is True).
        Public Function TableExist(con As String, template As String, kind As String, table As String, create As Boolean) As Boolean
            If create Then TableCreate(con, New List(Of CreateTableRecord) From {New CreateTableRecord(kind, table, template)})
            Return CLng(MySqlHelper.ExecuteScalar(con, "SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = DATABASE() AND table_name = @p0",
                New MySqlParameter("@p0", table.ToLowerInvariant()))) > 0
        End Function

        ' The user's right for menu: io "I" (save) or "D" (delete). showMsg tells the user why it refuses.
        Public Function AuthChk(user As userRecord, menu As String, io As String, showMsg As Boolean) As Boolean
            Dim col = If(UCase(io) = "D", "ua_d", "ua_i")
            Dim why = ""
            If user.ID = "" Then
                why = "로그인한 사용자가 없습니다."
            ElseIf Val(Db.Scalar($"SELECT {col} FROM userauth WHERE ua_user = @p0 AND ua_menu = @p1", user.ID, menu)) = 0 Then
                why = $"[{menu}] {If(col = "ua_d", "삭제", "저장")} 권한이 없습니다."
            End If
            If why <> "" AndAlso showMsg Then CsMsg.Show("알림", why, "확인", Nothing, Nothing, 0)
            Return why = ""
        End Function

        Public Sub ErrLog2(message As String, flag As Boolean)
            Console.Error.WriteLine($"[pelnodex {Now:yyyy-MM-dd HH:mm:ss}] {message}")
        End Sub

        ' "yyyyMMdd" to a Date; fallback (a Date) or today when the text is no date.
        Public Function getDate(ymd As String, Optional fallback As Object = Nothing) As Date
            Dim d As Date
            If Date.TryParseExact(Regex.Replace($"{ymd}", "\D", ""), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return If(TypeOf fallback Is Date, CDate(fallback), Date.Today)
        End Function

        ' Puts a digit text into the 0s of mask ("123", "00000000" -> "00000123"); other text is returned as is.
        Public Function sFormat(value As Object, mask As String) As String
            Dim s = $"{value}".Trim()
            If s = "" OrElse Not s.All(Function(ch) ch >= "0"c AndAlso ch <= "9"c) Then Return s
            s = s.PadLeft(mask.Count(Function(ch) ch = "0"c), "0"c)
            Dim k = s.Length - mask.Count(Function(ch) ch = "0"c)
            Dim sb As New Text.StringBuilder(s.Substring(0, k))
            For Each ch In mask
                If ch = "0"c Then
                    sb.Append(s(k))
                    k += 1
                Else
                    sb.Append(ch)
                End If
            Next
            Return sb.ToString()
        End Function

        ' Escapes text for a quoted MySQL literal; maxLen > 0 cuts it first.
        Public Function SqlStr(text As String, Optional maxLen As Integer = 0) As String
            text = If(text, "")
            If maxLen > 0 AndAlso text.Length > maxLen Then text = text.Substring(0, maxLen)
            Return text.Replace("\", "\\").Replace("'", "''")
        End Function

        ' Full years at ymd, e.g. "42세"; "" when either date is unknown.
        Public Function AgeCalculate(ymd As String, birthday As String) As String
            Dim b = getDate(birthday, Date.MinValue), d = getDate(ymd, Date.MinValue)
            If b = Date.MinValue OrElse d = Date.MinValue Then Return ""
            Dim age = d.Year - b.Year
            If d.Month * 100 + d.Day < b.Month * 100 + b.Day Then age -= 1
            Return age & "세"
        End Function

        Public Function jinchalMyungSeek2(jinchal As String, ymd As String, a As String, b As String, c As String, d As String) As String
            Return Db.Scalar("SELECT jc_name FROM jinchal WHERE jc_code = @p0", jinchal)
        End Function

        Public Function CodeMyungSeek(kind As String, code As String, a As Boolean, b As String, c As Boolean) As String
            Return Db.Scalar("SELECT cd_name FROM codes WHERE cd_kind = @p0 AND cd_code = @p1", kind, code)
        End Function

        ' Finds key in section: its line index or -1; insertAt = where a new key of that section goes (-1: no section).
        Private Function IniFind(lines As List(Of String), section As String, key As String, ByRef insertAt As Integer) As Integer
            Dim inSec = False
            insertAt = -1
            For i = 0 To lines.Count - 1
                Dim t = lines(i).Trim()
                If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                    inSec = String.Equals(t.Trim("["c, "]"c, " "c), section, StringComparison.OrdinalIgnoreCase)
                    If inSec Then insertAt = i + 1
                ElseIf inSec AndAlso t <> "" Then
                    insertAt = i + 1
                    Dim eq = t.IndexOf("="c)
                    If eq > 0 AndAlso String.Equals(t.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
                End If
            Next
            Return -1
        End Function

        Public Function IniFile_Read(path As String, section As String, key As String) As String
            If Not File.Exists(path) Then Return ""
            Dim lines = File.ReadAllLines(path).ToList(), at As Integer
            Dim i = IniFind(lines, section, key, at)
            Return If(i < 0, "", lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim())
        End Function

        Public Sub IniFile_Write(path As String, section As String, key As String, value As String)
            Dim lines = If(File.Exists(path), File.ReadAllLines(path).ToList(), New List(Of String)), at As Integer
            Dim i = IniFind(lines, section, key, at), line = $"{key}={value}"
            If i >= 0 Then
                lines(i) = line
            ElseIf at >= 0 Then
                lines.Insert(at, line)
            Else
                lines.AddRange({$"[{section}]", line})
            End If
            File.WriteAllLines(path, lines)
        End Sub

        Private ReadOnly locked As New Stack(Of Control)

        ' handle <> 0 suspends that control's layout; 0 resumes the last one suspended.
        Public Function LockWindowUpdate(handle As IntPtr) As Boolean
            If handle <> IntPtr.Zero Then
                Dim c = Control.FromHandle(handle)
                If c Is Nothing Then Return False
                c.SuspendLayout()
                locked.Push(c)
            ElseIf locked.Count > 0 Then
                Dim c = locked.Pop()
                If Not c.IsDisposed Then c.ResumeLayout(True)
            End If
            Return True
        End Function

        Public Function ImgLoad(bytes As Byte()) As Image
            If bytes Is Nothing OrElse bytes.Length = 0 Then Return Nothing
            Return Image.FromStream(New MemoryStream(bytes))
        End Function

        Public Function CompressByte_FromByte(bytes As Byte()) As Byte()
            Dim ms As New MemoryStream()
            Using gz As New GZipStream(ms, CompressionMode.Compress)
                gz.Write(bytes, 0, bytes.Length)
            End Using
            Return ms.ToArray()
        End Function

        Public Function DecompressByte_FromByte(bytes As Byte()) As Byte()
            If bytes Is Nothing Then Return Nothing
            Dim ms As New MemoryStream()
            Using gz As New GZipStream(New MemoryStream(bytes), CompressionMode.Decompress)
                gz.CopyTo(ms)
            End Using
            Return ms.ToArray()
        End Function

        ' A table name as MySQL on Windows sees it: lower case; only letters, digits and _ are let through.
        Friend Function Tbl(name As String) As String
            If Not Regex.IsMatch($"{name}", "^\w+$") Then Throw New ArgumentException("bad table name: " & name)
            Return "`" & name.ToLowerInvariant() & "`"
        End Function
    End Module

    ' MariaDB 10.10+ lists collations without an Id and names utf8 "utf8mb3", neither of which this driver can read:
    ' it gets the collations with an Id, utf8mb3 named utf8.
    Friend NotInheritable Class CollationFix
        Inherits BaseCommandInterceptor
        Public Overrides Function ExecuteReader(sql As String, behavior As CommandBehavior, ByRef returnValue As MySqlDataReader) As Boolean
            If sql <> "SHOW COLLATION" Then Return False
            returnValue = New MySqlCommand("SELECT ID AS id, REPLACE(CHARACTER_SET_NAME, 'utf8mb3', 'utf8') AS charset FROM information_schema.COLLATIONS WHERE ID IS NOT NULL", ActiveConnection).ExecuteReader()
            Return True
        End Function
    End Class

    ' Short-lived pooled connections; values go in as @p0, @p1, ...
    Friend Module Db
        Private Function Parameters(vals As Object()) As MySqlParameter()
            Return vals.Select(Function(v, i) New MySqlParameter("@p" & i, If(v, DBNull.Value))).ToArray()
        End Function

        Function Query(sql As String, ParamArray vals As Object()) As DataTable
            Return MySqlHelper.ExecuteDataset(myCon, sql, Parameters(vals)).Tables(0)
        End Function

        ' The first value as text, "" when there is none.
        Function Scalar(sql As String, ParamArray vals As Object()) As String
            Dim o = MySqlHelper.ExecuteScalar(myCon, sql, Parameters(vals))
            Return If(o Is Nothing OrElse IsDBNull(o), "", CStr(o))
        End Function

        ' Runs sql on an open connection; returns the new AUTO_INCREMENT id of an INSERT.
        Function Execute(con As MySqlConnection, sql As String, ParamArray vals As Object()) As Long
            Using cmd As New MySqlCommand(sql, con)
                cmd.Parameters.AddRange(Parameters(vals))
                cmd.ExecuteNonQuery()
                Return cmd.LastInsertedId
            End Using
        End Function

        ' "AND col = @pN" for each value that is not Nothing (cols comma separated, in order).
        Function Cond(ps As List(Of Object), cols As String, ParamArray vals As Object()) As String
            Dim sql = "", names = cols.Split(","c)
            For i = 0 To vals.Length - 1
                If vals(i) IsNot Nothing Then
                    sql &= $" AND {names(i).Trim()} = @p{ps.Count}"
                    ps.Add(vals(i))
                End If
            Next
            Return sql
        End Function

        ' Column text of a row, "" when the column was not selected or is NULL.
        Function Field(r As DataRow, col As String) As String
            Return If(r.Table.Columns.Contains(col) AndAlso Not r.IsNull(col), CStr(r(col)), "")
        End Function

        Function Bytes(r As DataRow, col As String) As Byte()
            Return If(r.Table.Columns.Contains(col) AndAlso Not r.IsNull(col), CType(r(col), Byte()), Nothing)
        End Function
    End Module
End Namespace
