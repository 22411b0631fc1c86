' Appends rows to a CSV file whose columns are fixed by the header list given to the constructor.
' The constructor writes the header row only when the file does not exist yet. LogItem arranges a
' dictionary's values in header order, and WriteCsvLine joins them with commas after
' EscapeCsvEntry has quoted each one as needed. The file is reopened in append mode for each
' write, so no handle is held between calls.
Imports System.IO
Imports System.Collections.Generic
Public Class clsCsvLog

    Private m_strFile As String
    Private m_lstHeaders As List(Of String)

    Public Sub New(ByVal strFile As String, ByVal lstHeaders As List(Of String))

        Dim blnIsNewFile As Boolean = True

        m_strFile = strFile
        m_lstHeaders = New List(Of String)
        ' The headers are copied into a new list, so later changes to the caller's list do not
        ' alter the column order.
        m_lstHeaders.AddRange(lstHeaders)

        ' Existence must be checked before the stream below opens, because FileMode.Append creates
        ' a missing file.
        If System.IO.File.Exists(strFile) Then
            blnIsNewFile = False
        End If

        'Create Headers only if it is a new CSV file
        Using fsOutput As New FileStream(m_strFile, FileMode.Append, FileAccess.Write)
            Using srwOutput As StreamWriter = New StreamWriter(fsOutput)
                If blnIsNewFile Then
                    WriteCsvLine(srwOutput, m_lstHeaders)
                End If
            End Using
        End Using

    End Sub

    Public Sub LogItem(ByVal dicRow As Dictionary(Of String, String))

        Dim lstFields As New List(Of String)

        ' Columns follow the header order, and keys in dicRow that are not headers are dropped.
        For Each strFld In m_lstHeaders
            If dicRow.ContainsKey(strFld) Then
                lstFields.Add(dicRow(strFld))
            Else
                ' A missing key still yields an empty field, so every row has as many columns as
                ' the header.
                lstFields.Add("")
            End If

        Next

        Using fsOutput As New FileStream(m_strFile, FileMode.Append, FileAccess.Write)
            Using srwOutput As StreamWriter = New StreamWriter(fsOutput)
                WriteCsvLine(srwOutput, lstFields)
            End Using
        End Using

    End Sub

    Private Sub WriteCsvLine(ByRef swCsvOutput As StreamWriter, ByVal lstFields As List(Of String))

        Dim strCsvRow As String = ""
        Dim blnFirstColumn As Boolean = True

        'output each field
        For Each strField In lstFields

            ' For example, the fields a and b,c give the row a,"b,c".
            strCsvRow &= (If(blnFirstColumn, "", ",")) & EscapeCsvEntry(strField)

            blnFirstColumn = False
        Next

        swCsvOutput.WriteLine(strCsvRow)

    End Sub

    Private Function EscapeCsvEntry(ByVal strData As String) As String
        Dim blnEnclose As Boolean = False
        Dim strResult As String = strData

        ' Embedded quotes are doubled and the field is enclosed, so 5"x becomes "5""x".
        If strData.Contains("""") Then
            blnEnclose = True
            strResult = strResult.Replace("""", """""")
        End If

        ' Line breaks are quoted too, so a multi-line value stays inside one CSV record.
        If strData.Contains(",") OrElse strData.Contains(vbCr) OrElse strData.Contains(vbLf) Then
            blnEnclose = True
        End If

        'Enclose data containing special characters
        If blnEnclose Then
            strResult = """" & strResult & """"
        End If

        Return strResult

    End Function


End Class
