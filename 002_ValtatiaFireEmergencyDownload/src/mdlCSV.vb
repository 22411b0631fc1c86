' Converts between CSV text and DataTable objects over a stream the caller supplies. Reading sends
' each line through ParseCsvLine, which splits on commas outside quotes and unwraps quoted fields,
' then adds those fields as a row of string columns. Writing turns each row's cells into strings
' and passes them to WriteCsvLine, which joins them with commas after EscapeCsvEntry has quoted
' any field that needs it. Both public entry points wrap the stream in a reader or writer whose
' disposal closes that stream.
Imports System.IO
Module mdlCSV

    Public Function ReadCsvToDataTable(sStream As System.IO.Stream, blnContainsHeader As Boolean) As DataTable

        ' Delegates to the named overload, passing an empty table name.
        Return ReadCsvToDataTable(sStream, "", blnContainsHeader)

    End Function

    Public Function ReadCsvToDataTable(sStream As System.IO.Stream, _
                                    strTableName As String, _
                                    blnContainsHeader As Boolean) As DataTable

        ' Every column created here holds strings, so values come back as text and callers must
        ' convert them themselves.
        Dim dt As New DataTable(strTableName)

        'For the header
        Dim lstFields As List(Of String)
        Dim strLine As String


        ' Disposing the StreamReader also closes sStream, so the caller cannot reuse that stream
        ' afterwards.
        Using srCsvIn As New StreamReader(sStream)
            'at the beginning, get the columns
            If blnContainsHeader Then

                ' The first line becomes the column names only when the caller says it is a
                ' header, and a repeated name makes Columns.Add throw.
                strLine = srCsvIn.ReadLine()

                lstFields = ParseCsvLine(strLine)

                Dim strColName As String
                For Each strColName In lstFields
                    dt.Columns.Add(New DataColumn(strColName, GetType(System.String)))
                Next

            Else
                ' Without a header the table starts with no columns, and the loop below creates
                ' them as the data needs them.
                lstFields = New List(Of String)
            End If

            Do Until srCsvIn.EndOfStream()
                strLine = srCsvIn.ReadLine()
                ' Empty lines are skipped and add no row.
                If strLine.Length > 0 Then
                    Dim lstNewFields As List(Of String) = ParseCsvLine(strLine)

                    ' A row wider than any seen so far adds columns named by their one-based
                    ' position. For example, with three known fields, a five-field line adds
                    ' Field4 and Field5. After the header, lstFields only serves to count the
                    ' columns.
                    If lstNewFields.Count > lstFields.Count Then
                        Dim i As Integer

                        For i = lstFields.Count To lstNewFields.Count - 1
                            lstFields.Add("Field" & i + 1)
                            dt.Columns.Add(New DataColumn("Field" & i + 1))
                        Next
                    End If

                    'fill in a row
                    dt.Rows.Add(lstNewFields.ToArray())
                End If
            Loop
        End Using

        Return dt

    End Function

    ''' <summary>
    ''' Writes the optional header line first, then one line per row, with the cells in column
    ''' order.
    ''' </summary>
    Public Sub WriteDataTableToCsv(sStream As System.IO.Stream, _
                                   dtData As DataTable, _
                                   blnIncludeHeader As Boolean)

        ' Disposing the writer closes sStream, so the caller gets the stream back closed.
        Using swCsvOutput As New StreamWriter(sStream)

            Dim intRow As Integer, intCol As Integer
            Dim drRow As DataRow

            'Put out the headers
            If blnIncludeHeader Then
                Dim lstHeader As List(Of String) = New List(Of String)()
                For intCol = 0 To dtData.Columns.Count - 1
                    lstHeader.Add(dtData.Columns(intCol).ColumnName)
                Next
                WriteCsvLine(swCsvOutput, lstHeader)
            End If

            'Write all the data
            For intRow = 0 To dtData.Rows.Count - 1
                Dim lstCellValues As List(Of String) = New List(Of String)()

                drRow = dtData.Rows(intRow)
                'For the next row, create the list of return values
                For intCol = 0 To dtData.Columns.Count - 1
                    ' Null cells are written as empty fields, so reading the file back gives an
                    ' empty string rather than DBNull.
                    If drRow.IsNull(intCol) Then
                        lstCellValues.Add("")
                    Else
                        ' CStr formats numbers and dates using the current culture.
                        lstCellValues.Add(CStr(drRow(intCol)))
                    End If

                Next

                'Write the line.
                WriteCsvLine(swCsvOutput, lstCellValues)
            Next

            swCsvOutput.Flush()

        End Using

    End Sub

    ''' <summary>
    ''' Builds the whole line in one string, with a comma between fields and each field escaped,
    ''' then writes it with the writer's line terminator.
    ''' </summary>
    Private Sub WriteCsvLine(ByRef swCsvOutput As StreamWriter, lstFields As List(Of String))

        Dim strBuffer As String = ""
        Dim strField As String
        Dim blnFirstField As Boolean = True

        For Each strField In lstFields
            strBuffer &= If(blnFirstField, "", ",") & EscapeCsvEntry(strField)

            blnFirstField = False
        Next

        'Output
        swCsvOutput.WriteLine(strBuffer)

    End Sub

    ''' <summary>
    ''' A field containing a quote, a comma or a line break is wrapped in quotes, with inner quotes
    ''' doubled. For example, say "hi" becomes "say ""hi""".
    ''' </summary>
    Private Function EscapeCsvEntry(strData As String) As String
        Dim blnRequiresQuotes As Boolean = False
        Dim strDataOut As String = strData

        'Escape the quotes
        If strData.Contains("""") Then
            blnRequiresQuotes = True
            ' Inner quotes are doubled before the wrapping quotes are added, so the wrapping
            ' quotes themselves are never doubled.
            strDataOut = strDataOut.Replace("""", """""")
        End If

        'Check for other items that would require quotes
        If strData.Contains(",") OrElse strData.Contains(vbCr) OrElse strData.Contains(vbLf) Then
            blnRequiresQuotes = True
        End If

        'Add quotes if required
        If blnRequiresQuotes Then
            strDataOut = """" & strDataOut & """"
        End If

        Return strDataOut
    End Function

    ''' <summary>
    ''' Walks the line one character at a time and flips an in-quotes flag on every quote, so a
    ''' comma inside quotes stays in the field, and a doubled quote flips the flag twice and leaves
    ''' it as it was. For example, a,"b,c","d""e" yields a, then b,c, then d"e: the buffer "d""e" is
    ''' unwrapped to d""e and the doubled quote is then collapsed.
    ''' </summary>
    Private Function ParseCsvLine(strLine As String) As List(Of String)
        Dim strLineBuffer As String = ""
        Dim lstFields As New List(Of String)

        For Each chrChar As Char In strLine.ToCharArray()
            ' Declared without an initializer, so in VB it keeps its value from one character to
            ' the next instead of resetting on each pass.
            Dim blnInQuotes As Boolean

            If chrChar = "," And blnInQuotes = False Then
                'Standard end of field
                'Clean and Remove wrappering quotes (if any)
                If strLineBuffer.StartsWith("""") And strLineBuffer.EndsWith("""") And strLineBuffer.Length >= 2 Then
                    strLineBuffer = strLineBuffer.Substring(1, strLineBuffer.Length - 2)
                    strLineBuffer = strLineBuffer.Replace("""""", """")
                End If
                lstFields.Add(strLineBuffer)
                strLineBuffer = ""
            Else
                'Add the appropriate character
                If chrChar = """"c Then
                    'Either start or end of quoted field
                    blnInQuotes = Not blnInQuotes
                End If

                ' Quote characters stay in the buffer and are removed only when the field is
                ' closed.
                strLineBuffer &= CStr(chrChar)

            End If

        Next

        'Clean and remove wrappering quotes (if any)
        If strLineBuffer.StartsWith("""") And strLineBuffer.EndsWith("""") And strLineBuffer.Length >= 2 Then
            strLineBuffer = strLineBuffer.Substring(1, strLineBuffer.Length - 2)
            strLineBuffer = strLineBuffer.Replace("""""", """")
        End If
        ' The last field has no trailing comma, so it is finished here, and a line ending in a
        ' comma therefore gives a final empty field.
        lstFields.Add(strLineBuffer)

        Return lstFields

    End Function

End Module
