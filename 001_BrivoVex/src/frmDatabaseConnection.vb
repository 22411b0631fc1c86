Imports System.Data.SqlClient

''' <summary>
''' Edits the SQL Server connection (server, database, user name, password). Save first tests the
''' connection: a refused one shows SqlClient's message and saves nothing; a working one goes to
''' g_strConnectionString and the saved settings, and the dialog returns DialogResult.Yes. Cancel
''' returns DialogResult.Cancel. Compiled into both programs, so it uses only g_AppSettings
''' (SQLConnectionString, SaveSettings) and g_strConnectionString.
''' </summary>
Public Class frmDatabaseConnection

    Private Sub frmDatabaseConnection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objServer As ServerProperties = GetSavedServerProperties()
        txtServer.Text = objServer.ServerName
        txtDatabase.Text = objServer.DatabaseName
        txtUsername.Text = objServer.Username
        txtPassword.Text = objServer.Password
    End Sub

    ''' <summary>
    ''' The saved connection string's parts; one that can't be read gives empty parts.
    ''' </summary>
    Private Function GetSavedServerProperties() As ServerProperties
        Dim objServer As New ServerProperties
        Try
            Dim scsbBuilder As New SqlConnectionStringBuilder(g_AppSettings.SQLConnectionString)
            objServer.ServerName = scsbBuilder.DataSource
            objServer.DatabaseName = scsbBuilder.InitialCatalog
            objServer.Username = scsbBuilder.UserID
            objServer.Password = scsbBuilder.Password
        Catch ex As Exception
        End Try
        Return objServer
    End Function

    ''' <summary>
    ''' The connection string for the parts typed in. Other keys of the saved string are kept; an
    ''' empty user name means Windows (integrated) sign-in.
    ''' </summary>
    Private Function GetConnectionString() As String
        Dim objServer As New ServerProperties
        objServer.ServerName = txtServer.Text.Trim
        objServer.DatabaseName = txtDatabase.Text.Trim
        objServer.Username = txtUsername.Text.Trim
        objServer.Password = txtPassword.Text

        Dim scsbBuilder As SqlConnectionStringBuilder
        Try
            scsbBuilder = New SqlConnectionStringBuilder(g_AppSettings.SQLConnectionString)
        Catch ex As Exception
            scsbBuilder = New SqlConnectionStringBuilder
        End Try
        scsbBuilder.DataSource = objServer.ServerName
        scsbBuilder.InitialCatalog = objServer.DatabaseName
        scsbBuilder.IntegratedSecurity = (objServer.Username = "")
        scsbBuilder.UserID = objServer.Username
        scsbBuilder.Password = objServer.Password
        Return scsbBuilder.ConnectionString
    End Function

    ''' <summary>
    ''' Opens a connection: "" when it opens, else SqlClient's message.
    ''' </summary>
    Private Shared Function TestConnection(ByVal strConnectionString As String) As String
        Try
            Using scConnection As New SqlConnection(strConnectionString)
                scConnection.Open()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim strConnectionString As String = GetConnectionString()
        Dim strError As String = TestConnection(strConnectionString)
        If strError <> "" Then
            MessageBox.Show(strError, "Error")
            Exit Sub
        End If

        Dim strSaved As String = g_AppSettings.SQLConnectionString
        Try
            g_AppSettings.SQLConnectionString = strConnectionString
            g_AppSettings.SaveSettings()
            g_strConnectionString = strConnectionString
            Me.DialogResult = DialogResult.Yes
        Catch ex As Exception
            ' Nothing was saved: the settings keep the previous connection.
            g_AppSettings.SQLConnectionString = strSaved
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

End Class
