' Stand-in for SQL Server's database engine, behind the TDS front end in SqlServer.vb: one SQLite
' file (Mono.Data.Sqlite) per database name, created on first use by running the schema script
' <name>.sql; the T-SQL forms the programs' SQL uses and SQLite lacks are translated here, and the
' script's stored procedures are kept in memory by name with their statements.
' Strings compare without regard to case, as under SQL Server's default collation: text columns get
' COLLATE NOCASE and ORDER BY terms are sorted NOCASE. Guids are kept as upper-case text and
' datetimes as 'yyyy-MM-dd HH:mm:ss.fff' text, so that they compare and sort right.
Option Strict Off
Option Explicit On
Option Infer On

Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Friend Class clsSqlDatabase
    Friend Const DATE_FORMAT As String = "yyyy-MM-dd HH:mm:ss.fff"
    Private Const RX As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    Private Shared ReadOnly s_rxGuid As New Regex("^\{?[0-9A-F]{8}-([0-9A-F]{4}-){3}[0-9A-F]{12}\}?$", RegexOptions.IgnoreCase)

    Friend ReadOnly m_scConnection As SqliteConnection
    Friend ReadOnly m_dicProcedures As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase) ' name -> statements
    Friend ReadOnly m_hsIdentityTables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Friend Sub New(ByVal strName As String, ByVal strDataFolder As String, ByVal lstSchemaFolders As List(Of String))
        Dim strScript As String = Nothing
        For Each strFolder In lstSchemaFolders
            If File.Exists(Path.Combine(strFolder, strName & ".sql")) Then strScript = File.ReadAllText(Path.Combine(strFolder, strName & ".sql")) : Exit For
        Next
        If strScript Is Nothing Then Throw New ApplicationException("Cannot open database """ & strName & """ requested by the login. The login failed.")
        Dim strFile = Path.Combine(strDataFolder, strName & ".sqlite")
        Dim blnNew = Not File.Exists(strFile)
        m_scConnection = New SqliteConnection("Data Source=" & strFile & ";Version=3")
        m_scConnection.Open()
        Try
            ' The script is read at every start: its procedures and identity tables live in memory.
            Dim lstRun As New List(Of String)
            For Each strBatch In Regex.Split(StripComments(strScript), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                Dim m = Regex.Match(strBatch, "^\s*CREATE\s+PROCEDURE\s+(\S+)\s.*?\bAS\b(.*)$", RX)
                If m.Success Then
                    m_dicProcedures(BareName(m.Groups(1).Value)) = SplitStatements(m.Groups(2).Value, True)
                Else
                    For Each strStmt In SplitStatements(strBatch, True)
                        If Regex.IsMatch(strStmt, "^\s*CREATE\s+TABLE\b", RX) Then strStmt = TranslateCreateTable(Translate(strStmt)) Else strStmt = Translate(strStmt)
                        lstRun.Add(strStmt)
                    Next
                End If
            Next
            If blnNew Then
                Using stTransaction = m_scConnection.BeginTransaction()
                    For Each strStmt In lstRun
                        Using cmd = m_scConnection.CreateCommand()
                            cmd.Transaction = stTransaction
                            cmd.CommandText = strStmt
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                    stTransaction.Commit()
                End Using
            End If
        Catch
            m_scConnection.Close()
            If blnNew Then File.Delete(strFile)
            Throw
        End Try
    End Sub

    ' "[uspX]" -> "uspX"
    Friend Shared Function BareName(ByVal strName As String) As String
        Return strName.Replace("[", "").Replace("]", "")
    End Function

    ' The BIGINT IDENTITY column becomes SQLite's INTEGER PRIMARY KEY AUTOINCREMENT (INTEGER is
    ' read back as bigint in the result metadata); text columns compare NOCASE.
    Private Function TranslateCreateTable(ByVal strSql As String) As String
        Dim strTable = BareName(Regex.Match(strSql, "^\s*CREATE\s+TABLE\s+([\w\[\]]+)", RX).Groups(1).Value)
        Dim rxIdentity As New Regex("\bBIGINT\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)\s+PRIMARY\s+KEY\b", RX)
        If rxIdentity.IsMatch(strSql) Then
            m_hsIdentityTables.Add(strTable)
            strSql = rxIdentity.Replace(strSql, "INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL", 1)
        End If
        Return Regex.Replace(strSql, "([(,]\s*(\[[^\]]+\]|\w+)\s+(NVARCHAR|UNIQUEIDENTIFIER)(\s*\(\s*-?\d+\s*\))?)", "$1 COLLATE NOCASE", RX)
    End Function

    ' Pieces of SQL: string literals, [bracketed names], and code; -- comments dropped.
    Friend Shared Function Segments(ByVal strSql As String) As List(Of String)
        Dim lst As New List(Of String), sb As New StringBuilder, i = 0
        While i < strSql.Length
            Dim c = strSql(i), c2 = If(i + 1 < strSql.Length, strSql(i + 1), " "c)
            Dim k = -1
            If c = "'"c Then
                k = i
                Do
                    k = strSql.IndexOf("'"c, k + 1)
                    If k < 0 Then k = strSql.Length - 1 : Exit Do
                    If k + 1 < strSql.Length AndAlso strSql(k + 1) = "'"c Then k += 1 Else Exit Do
                Loop
            ElseIf c = "["c Then
                k = strSql.IndexOf("]"c, i) : If k < 0 Then k = strSql.Length - 1
            ElseIf c = "-"c AndAlso c2 = "-"c Then
                k = strSql.IndexOf(vbLf, i) : If k < 0 Then k = strSql.Length
                i = k : Continue While
            Else
                sb.Append(c) : i += 1 : Continue While
            End If
            If sb.Length > 0 Then lst.Add(sb.ToString()) : sb.Length = 0
            lst.Add(strSql.Substring(i, k - i + 1))
            i = k + 1
        End While
        If sb.Length > 0 Then lst.Add(sb.ToString())
        Return lst
    End Function

    Private Shared Function IsLiteral(ByVal s As String) As Boolean
        Return s.StartsWith("'")
    End Function

    Friend Shared Function StripComments(ByVal strSql As String) As String
        Return String.Join("", Segments(strSql).ToArray())
    End Function

    ' Splits at ';' outside brackets, quotes and parentheses; with blnByKeyword also where a line
    ' starts SET CONTEXT_INFO (the procedure body has no ';').
    Friend Shared Function SplitStatements(ByVal strSql As String, ByVal blnByKeyword As Boolean) As List(Of String)
        Dim lst As New List(Of String), sb As New StringBuilder, intDepth = 0
        Dim rxStart As New Regex("\G[ \t]*SET\s+CONTEXT_INFO\b", RegexOptions.IgnoreCase)
        For Each s In Segments(strSql)
            If IsLiteral(s) OrElse s.StartsWith("[") Then sb.Append(s) : Continue For
            For i = 0 To s.Length - 1
                Dim c = s(i)
                If c = "("c Then intDepth += 1
                If c = ")"c Then intDepth -= 1
                Dim blnLineStart = (i = 0 AndAlso (sb.Length = 0 OrElse sb(sb.Length - 1) = vbLf)) OrElse (i > 0 AndAlso s(i - 1) = vbLf)
                If c = ";"c AndAlso intDepth <= 0 Then
                    lst.Add(sb.ToString()) : sb.Length = 0 : Continue For
                ElseIf blnByKeyword AndAlso blnLineStart AndAlso intDepth <= 0 AndAlso sb.ToString().Trim() <> "" AndAlso rxStart.IsMatch(s, i) Then
                    lst.Add(sb.ToString()) : sb.Length = 0
                End If
                sb.Append(c)
            Next
        Next
        lst.Add(sb.ToString())
        lst.RemoveAll(Function(x) x.Trim() = "")
        Return lst
    End Function

    ' The T-SQL the programs use, in SQLite's terms.
    Friend Shared Function Translate(ByVal strSql As String) As String
        strSql = Regex.Replace(strSql, "CONVERT\s*\(\s*DATETIME\s*,\s*'([^']*)'\s*,\s*102\s*\)",
                               Function(m) "'" & DateTime.Parse(m.Groups(1).Value, CultureInfo.InvariantCulture).ToString(DATE_FORMAT, CultureInfo.InvariantCulture) & "'", RX)
        Dim lst = Segments(strSql), sb As New StringBuilder
        For i = 0 To lst.Count - 1
            Dim s = lst(i)
            If IsLiteral(s) Then
                Dim strValue = If(s.Length >= 2 AndAlso s.EndsWith("'"), s.Substring(1, s.Length - 2), s.Substring(1)).Replace("''", "'")
                sb.Append("'" & NormalizeText(strValue).Replace("'", "''") & "'")
            ElseIf s.StartsWith("[") Then
                sb.Append(s)
            Else
                ' '+' beside a string literal joins strings.
                If i > 0 AndAlso IsLiteral(lst(i - 1)) Then s = Regex.Replace(s, "^\s*\+", " ||")
                If i < lst.Count - 1 AndAlso IsLiteral(lst(i + 1)) Then s = Regex.Replace(s, "\+\s*$", "|| ")
                s = Regex.Replace(s, "@@IDENTITY\b", "@__identity", RX)
                s = Regex.Replace(s, "\bAS\s+VARBINARY\s*\(\s*\d+\s*\)", "AS BLOB", RX)
                s = Regex.Replace(s, "\(\s*MAX\s*\)", "(-1)", RX)
                sb.Append(s)
            End If
        Next
        Return OrderByNoCase(sb.ToString())
    End Function

    ' Guid text in one form (upper case, no braces) wherever it comes from.
    Friend Shared Function NormalizeText(ByVal strValue As String) As String
        If strValue.Length >= 36 AndAlso strValue.Length <= 38 AndAlso s_rxGuid.IsMatch(strValue) Then Return New Guid(strValue).ToString("D").ToUpperInvariant()
        Return strValue
    End Function

    ' Adds COLLATE NOCASE to each term of the last ORDER BY, as SQL Server sorts text without case.
    Private Shared Function OrderByNoCase(ByVal strSql As String) As String
        Dim m = Regex.Match(strSql, "\bORDER\s+BY\b", RX Or RegexOptions.RightToLeft)
        If Not m.Success Then Return strSql
        Dim intStart = m.Index + m.Length, intDepth = 0, blnQuote = False, lstTerms As New List(Of String), intTerm = intStart, intEnd = strSql.Length
        For i = intStart To strSql.Length - 1
            Dim c = strSql(i)
            If c = "'"c Then blnQuote = Not blnQuote
            If blnQuote Then Continue For
            If c = "("c Then intDepth += 1
            If c = ")"c Then intDepth -= 1 : If intDepth < 0 Then intEnd = i : Exit For
            If c = ","c AndAlso intDepth = 0 Then lstTerms.Add(strSql.Substring(intTerm, i - intTerm)) : intTerm = i + 1
        Next
        lstTerms.Add(strSql.Substring(intTerm, intEnd - intTerm))
        For i = 0 To lstTerms.Count - 1
            lstTerms(i) = Regex.Replace(lstTerms(i), "^(.*?)(\s+(ASC|DESC))?\s*$", "$1 COLLATE NOCASE$2", RX)
        Next
        Return strSql.Substring(0, intStart) & " " & String.Join(",", lstTerms.ToArray()) & strSql.Substring(intEnd)
    End Function
End Class
