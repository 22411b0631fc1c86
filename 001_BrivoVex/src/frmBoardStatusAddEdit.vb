' Dialog for adding or editing one board status: a name, remaining hours and minutes, and a
' background colour stored as a "#RRGGBB" string. The guid given to the constructor picks the
' mode. Guid.Empty means add; any other value means edit, which shows the delete button and makes
' Load copy the stored row into the controls. Save and delete write through clsDbJobBoardStatus
' and set DialogResult to OK, while Close sets Cancel. Each handler catches its exceptions and
' shows them in a message box.
Imports System.Data.SqlClient
Public Class frmBoardStatusAddEdit

    ''' <summary>
    ''' Stays Guid.Empty in add mode. In edit mode it is the row key used by PopulateData, Update
    ''' and Delete.
    ''' </summary>
    Dim m_guidID As Guid = Guid.Empty
    Dim m_blnEdit As Boolean = False

    Private Sub PopulateData()
        Dim dt As DataTable
        ' Only the first matching row is read. If none matches, the controls keep their designer
        ' defaults.
        dt = clsDbJobBoardStatus.GetDataTable({
                                         New SqlParameter("@ID", m_guidID)})
        If dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)
            Dim strName As String = CStr(dr("Name"))
            Dim strRemainHours As String = CStr(dr("RemainHours"))
            Dim strRemainMinutes As String = CStr(dr("RemainMinutes"))
            ' Concatenating with an empty string turns a DBNull colour into "".
            Dim strBoardBgHexColor As String = dr("BoardBgHexColor") & ""


            txtName.Text = strName
            ' The string is converted implicitly to Decimal. A value outside the control's Minimum
            ' or Maximum throws, and the Load handler's message box reports it.
            numRemainingHours.Value = strRemainHours
            numRemainingMinutes.Value = strRemainMinutes

            ' An empty string from a null column yields Color.Empty, so the swatch shows no stored
            ' colour.
            Dim colorBg = ColorTranslator.FromHtml(strBoardBgHexColor)
            txtBoardBgColor.BackColor = colorBg

            dr = Nothing
        End If
    End Sub


    Public Sub New(guidID As Guid)
        InitializeComponent()

        Me.m_guidID = guidID
        ' The mode is fixed here, and Load and Save both branch on m_blnEdit.
        If guidID = Guid.Empty Then
            m_blnEdit = False
            lblTitle.Text = "Add Board Status"
        Else
            m_blnEdit = True
            lblTitle.Text = "Edit Board Status"
            btnDeleteStatus.Visible = True
        End If
    End Sub

    Private Sub frmBoardStatusAddEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If Me.m_blnEdit Then
                PopulateData()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            Dim strName As String
            Dim strRemainHours As String
            Dim strRemainMinutes As String
            Dim strBoardBgHexColor As String

            strName = txtName.Text
            ' For Mono: its NumericUpDown can take the user's first edit for its own text change
            ' and keep the old Value. Setting the shown text again makes Value read what was typed.
            For Each nud As NumericUpDown In {numRemainingHours, numRemainingMinutes}
                Dim strTyped As String = nud.Text
                nud.Text = ""
                nud.Text = strTyped
            Next
            strRemainHours = numRemainingHours.Value
            strRemainMinutes = numRemainingMinutes.Value

            Dim colorBg = txtBoardBgColor.BackColor
            ' Only the red, green and blue channels are kept and alpha is dropped. For example,
            ' R=255, G=128, B=0 gives "#FF8000".
            strBoardBgHexColor = String.Format("#{0:X2}{1:X2}{2:X2}", colorBg.R, colorBg.G, colorBg.B)

            'Validate Data
            If strName.Length = 0 Then
                MessageBox.Show("Please enter Name!", "Error")
                txtName.Focus()
                Exit Sub
            End If

            ' The edit path passes named parameters with string values, while the insert path
            ' converts the counts with CInt first.
            If m_blnEdit Then
                Dim lstParam As New List(Of SqlParameter)
                lstParam.Add(New SqlParameter("@Name", strName))
                lstParam.Add(New SqlParameter("@RemainHours", strRemainHours))
                lstParam.Add(New SqlParameter("@RemainMinutes", strRemainMinutes))
                lstParam.Add(New SqlParameter("@BoardBgHexColor", strBoardBgHexColor))
                clsDbJobBoardStatus.Update(m_guidID, lstParam.ToArray)
            Else
                clsDbJobBoardStatus.Insert(strName,
                               CInt(strRemainHours),
                               CInt(strRemainMinutes),
                               strBoardBgHexColor)
            End If

            MessageBox.Show("Saved Successfully!", "Information")
            ' On a form shown modally, setting DialogResult closes it and hands OK back to the
            ' caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub btnDeleteStatus_Click(sender As Object, e As EventArgs) Handles btnDeleteStatus.Click
        Try
            ' Yes is the default button, so pressing Enter confirms the delete.
            Dim intYesNo = MessageBox.Show("Are you sure you want to delete it?", "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If intYesNo = Windows.Forms.DialogResult.Yes Then
                clsDbJobBoardStatus.Delete(m_guidID)
                MessageBox.Show("Deleted Successfully!", "Information")
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub btnSelectColorBg_Click(sender As Object, e As EventArgs) Handles btnSelectColorBg.Click
        Try
            If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim colorBg = ColorDialog1.Color
                ' The picked colour goes through the same hex form Save writes, so the swatch
                ' holds an opaque RGB colour that matches what is stored.
                Dim strHtmlBg = System.String.Format("#{0:X2}{1:X2}{2:X2}", colorBg.R, colorBg.G, colorBg.B)
                txtBoardBgColor.BackColor = ColorTranslator.FromHtml(strHtmlBg)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub
End Class
