' BrivoVex's start, Backend mode's frmMain, Settings and Job Queue Display mode's
' start and switch back, run from mdlStartup.Main and the forms: the database check, the
' connection dialog, the settings file, the status strip, the mode switches; and the error that the
' data classes under frmJobAddEdit raise. Modal loops (Application.Run, ShowDialog,
' MessageBox) run on the test's thread, so a UiDriver timer inside them plays the user's part.
Imports System.Data.SqlClient
Imports System.IO
Imports BrivoVex

Public Class StartTests
    Implements IDisposable

    Private ReadOnly m_abytSavedSettings As Byte()

    ' The settings file is the program's own (shared) one: kept here and put back afterwards.
    Public Sub New()
        If File.Exists(clsSettings.SettingsFile) Then m_abytSavedSettings = File.ReadAllBytes(clsSettings.SettingsFile)
        RemoveSettingsFile()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveSettingsFile()
        If m_abytSavedSettings IsNot Nothing Then File.WriteAllBytes(clsSettings.SettingsFile, m_abytSavedSettings)
    End Sub

    Private Shared Sub RemoveSettingsFile()
        If Directory.Exists(clsSettings.SettingsFile) Then Directory.Delete(clsSettings.SettingsFile)
        If File.Exists(clsSettings.SettingsFile) Then File.Delete(clsSettings.SettingsFile)
    End Sub

    ' A directory where the settings file goes makes every save fail.
    Private Shared Sub BlockSettingsFile()
        RemoveSettingsFile()
        Directory.CreateDirectory(clsSettings.SettingsFile)
    End Sub

    Private Const BadConnection As String = "Data Source=127.0.0.1,1;Initial Catalog=BrivoVex;User ID=sa;Password=test;Connect Timeout=3"

    Private Shared Sub UseSettings(ByVal strConnectionString As String, ByVal strAppMode As String)
        g_AppSettings = New clsSettings With {.SQLConnectionString = strConnectionString, .AppMode = strAppMode, .UpdateJobInteralInSeconds = 1}
        g_strConnectionString = strConnectionString
    End Sub

    <Fact>
    Public Sub LoadSettings_AnUnreadableFileGivesTheDefaults()
        BlockSettingsFile()
        Assert.Equal(CStr(ApplicationMode.Backend), clsSettings.LoadSettings().AppMode)
    End Sub

    <Fact>
    Public Sub Start_WithNoDatabase_RefusedConnectionSavesNothing_CancelEnds()
        UseSettings(BadConnection, "0")
        Dim strServerShown As String = Nothing, strError As String = Nothing
        Using objDriver As New UiDriver(
            Function()
                Dim frm = UiDriver.Find(Of frmDatabaseConnection)()
                If frm Is Nothing Then Return False
                strServerShown = frm.txtServer.Text
                frm.btnSave.PerformClick()
                Return True
            End Function,
            Function() UiDriver.CloseMessageBox(strError),
            Function()
                UiDriver.Find(Of frmDatabaseConnection)().btnCancel.PerformClick()
                Return True
            End Function)
            mdlStartup.Main()
            objDriver.AssertDone()
        End Using
        Assert.Equal("127.0.0.1,1", strServerShown)
        Assert.False(String.IsNullOrEmpty(strError))
        Assert.False(File.Exists(clsSettings.SettingsFile))
        Assert.Equal(BadConnection, g_strConnectionString)
        Assert.Empty(Application.OpenForms.OfType(Of frmMain)())
    End Sub

    <Fact>
    Public Sub Start_WithNoDatabase_SavingAWorkingConnection_OpensFrmMainWithTheStatusStrip()
        UseSettings(BadConnection, "0")
        Dim scsbTest As New SqlConnectionStringBuilder(TestDb.ConnectionString("BrivoVex"))
        Dim strServer As String = Nothing, strDatabase As String = Nothing, strDatabaseLater As String = Nothing, blnJobsView As Boolean, blnViewKept As Boolean
        Using objDriver As New UiDriver(
            Function()
                Dim frm = UiDriver.Find(Of frmDatabaseConnection)()
                If frm Is Nothing Then Return False
                frm.txtServer.Text = scsbTest.DataSource
                frm.txtDatabase.Text = scsbTest.InitialCatalog
                frm.txtUsername.Text = scsbTest.UserID
                frm.txtPassword.Text = scsbTest.Password
                frm.btnSave.PerformClick()
                Return True
            End Function,
            Function()
                ' The strip is filled by its 2-second timer.
                Dim frm = UiDriver.Find(Of frmMain)()
                If frm Is Nothing OrElse frm.tstripServerName.Text = "..." Then Return False
                strServer = frm.tstripServerName.Text
                strDatabase = frm.tstripDatabase.Text
                blnJobsView = frm.SplitContainer1.Panel2.Controls.OfType(Of frmJobView)().Any
                g_strConnectionString = New SqlConnectionStringBuilder(g_strConnectionString) With {.InitialCatalog = "OtherDb"}.ConnectionString
                Return True
            End Function,
            Function()
                Dim frm = UiDriver.Find(Of frmMain)()
                If frm.tstripDatabase.Text <> "OtherDb" Then Return False
                strDatabaseLater = frm.tstripDatabase.Text
                ' Close, answered No below, must leave the hosted view as it was.
                frm.BeginInvoke(New MethodInvoker(Sub() frm.UltraExplorerBar1.PerformClick(frm.UltraExplorerBar1.Groups(0).Items("Close"))))
                Return True
            End Function,
            Function() UiDriver.AnswerMessageBox(DialogResult.No),
            Function()
                Dim frm = UiDriver.Find(Of frmMain)()
                blnViewKept = frm.SplitContainer1.Panel2.Controls.OfType(Of frmJobView)().Any(Function(frmView) frmView.Visible)
                frm.Close()
                Return True
            End Function)
            mdlStartup.Main()
            objDriver.AssertDone()
        End Using
        Assert.Equal(scsbTest.DataSource, strServer)
        Assert.Equal("BrivoVex", strDatabase)
        Assert.Equal("OtherDb", strDatabaseLater)
        Assert.True(blnJobsView)
        Assert.True(blnViewKept)
        Assert.True(clsMethods.ConnectToDatabase(clsSettings.LoadSettings().SQLConnectionString))
    End Sub

    <Fact>
    Public Sub Start_InJobQueueDisplayMode_OpensTheDisplayPollingEverySetInterval()
        UseSettings(TestDb.ConnectionString("BrivoVex"), "1")
        Dim intInterval As Integer, blnPolling As Boolean
        Using objDriver As New UiDriver(
            Function()
                Dim frm = UiDriver.Find(Of frmJobQueueDisplay)()
                If frm Is Nothing Then Return False
                intInterval = frm.tmrUpdateJobs.Interval
                blnPolling = frm.tmrUpdateJobs.Enabled
                frm.Close()
                Return True
            End Function)
            mdlStartup.Main()
            objDriver.AssertDone()
        End Using
        Assert.Equal(1000, intInterval)
        Assert.True(blnPolling)
    End Sub

    <Fact>
    Public Sub SettingsView_Save_SavesTheSettings()
        UseSettings(TestDb.ConnectionString("BrivoVex"), "0")
        g_AppSettings.UpdateJobInteralInSeconds = 7
        Dim strCaption As String = Nothing
        Using frm As New frmSettings
            frm.Show()
            Using objDriver As New UiDriver(Function() UiDriver.CloseMessageBox(strCaption))
                frm.UltraExplorerBar1.PerformClick(frm.UltraExplorerBar1.Groups(0).Items("Save"))
                objDriver.AssertDone()
            End Using
        End Using
        Assert.Equal("Information", strCaption)
        Assert.Equal(7, clsSettings.LoadSettings().UpdateJobInteralInSeconds)
    End Sub

    <Fact>
    Public Sub SettingsView_DatabaseConnection_OpensTheDialogModally()
        UseSettings(TestDb.ConnectionString("BrivoVex"), "0")
        Dim blnModal As Boolean, strDatabaseShown As String = Nothing
        Using frm As New frmSettings
            frm.Show()
            Using objDriver As New UiDriver(
                Function()
                    Dim dlg = UiDriver.Find(Of frmDatabaseConnection)()
                    If dlg Is Nothing Then Return False
                    blnModal = dlg.Modal
                    strDatabaseShown = dlg.txtDatabase.Text
                    dlg.btnCancel.PerformClick()
                    Return True
                End Function)
                frm.btnDatabaseConnection.PerformClick()
                objDriver.AssertDone()
            End Using
        End Using
        Assert.True(blnModal)
        Assert.Equal("BrivoVex", strDatabaseShown)
    End Sub

    ' Application.Restart ends this process in a real run; inside the test runner's AppDomain (no
    ' entry assembly) Mono refuses it with an error, which the handler shows. What is tested is the
    ' save before it, and that a failed save skips the restart (its error would be a second message).
    <Fact>
    Public Sub SettingsView_JobQueueDisplayMode_SavesAppMode1_OrSkipsTheRestartOnFailure()
        UseSettings(TestDb.ConnectionString("BrivoVex"), "0")
        Using frm As New frmSettings
            frm.Show()
            BlockSettingsFile()
            Dim strError As String = Nothing
            Using objDriver As New UiDriver(Function() UiDriver.AnswerMessageBox(DialogResult.Yes), Function() UiDriver.CloseMessageBox(strError))
                frm.btnJobQueueDisplayMode.PerformClick()
                objDriver.AssertDone()
            End Using
            Assert.Equal("Error", strError)

            RemoveSettingsFile()
            Using objDriver As New UiDriver(Function() UiDriver.AnswerMessageBox(DialogResult.Yes), Function() UiDriver.AnswerMessageBox(DialogResult.OK))
                frm.btnJobQueueDisplayMode.PerformClick()
                objDriver.AssertDone()
            End Using
        End Using
        Assert.Equal("1", clsSettings.LoadSettings().AppMode)
    End Sub

    <Fact>
    Public Sub JobQueueDisplay_BackendMode_SavesBackend()
        Assert.Null(Reflection.Assembly.GetEntryAssembly())
        UseSettings(TestDb.ConnectionString("BrivoVex"), "1")
        g_AppSettings.SaveSettings()
        Using frm As New frmJobQueueDisplay
            frm.Show()
            Dim strError As String = Nothing
            Using objDriver As New UiDriver(Function() UiDriver.AnswerMessageBox(DialogResult.Yes), Function() UiDriver.CloseMessageBox(strError))
                frm.BackendModeToolStripMenuItem.PerformClick()
                objDriver.AssertDone()
            End Using
            Assert.Equal("Error", strError)
        End Using
        Assert.Equal(CStr(ApplicationMode.Backend), clsSettings.LoadSettings().AppMode)
    End Sub

    <Fact>
    Public Sub DataClasses_FailWithApplicationException()
        g_strConnectionString = BadConnection
        Assert.Throws(Of ApplicationException)(Function() clsDbPaints.GetPaintTypes())
        Assert.Throws(Of ApplicationException)(Sub() clsDbJobDetails.DeleteByJobID(Guid.NewGuid))
    End Sub

End Class

''' <summary>
''' Runs steps one after another on a WinForms timer, inside the modal loops that the code under
''' test runs on this thread. A step returns False to be tried again at the next tick. A step may
''' itself open a modal loop (a click that shows a MessageBox): the timer keeps ticking in there
''' and runs the next step. After 30 s, a step's exception or a MessageBox that no step expects,
''' it closes every open form so the loops end, and AssertDone fails.
''' </summary>
Friend Class UiDriver
    Implements IDisposable

    Private m_tmrTick As Timer
    Private ReadOnly m_afunSteps As Func(Of Boolean)()
    Private m_intNext As Integer
    Private ReadOnly m_dtmDeadline As Date = Date.Now.AddSeconds(30)
    Private m_exFailure As Exception

    Friend Sub New(ParamArray afunSteps() As Func(Of Boolean))
        m_afunSteps = afunSteps
        StartTimer()
    End Sub

    ' Mono's timer doesn't tick again while its Tick handler runs, so each tick uses a new timer.
    Private Sub StartTimer()
        m_tmrTick = New Timer With {.Interval = 200}
        AddHandler m_tmrTick.Tick, AddressOf Tick
        m_tmrTick.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        DirectCast(sender, Timer).Dispose()
        StartTimer()
        Try
            If m_exFailure IsNot Nothing Then
            ElseIf m_intNext < m_afunSteps.Length Then
                Dim intStep As Integer = m_intNext
                If Date.Now > m_dtmDeadline Then Throw New TimeoutException("UI step " & (intStep + 1) & " never happened.")
                ' Claimed before it runs, so a tick inside a modal loop that it opens runs the next one.
                m_intNext = intStep + 1
                If Not m_afunSteps(intStep)() Then
                    m_intNext = intStep
                    If FindMessageBox() IsNot Nothing Then Throw New Exception("Unexpected message: " & DescribeMessageBox())
                End If
            ElseIf FindMessageBox() IsNot Nothing Then
                Throw New Exception("Unexpected message: " & DescribeMessageBox())
            End If
        Catch ex As Exception
            m_exFailure = ex
        End Try
        If m_exFailure IsNot Nothing Then
            ' Ends every modal loop, so the call under test returns and the failure is reported.
            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                If frm.Modal Then frm.DialogResult = DialogResult.Cancel Else frm.Close()
            Next
        End If
    End Sub

    ' For the failure message only: the text fields of Mono's message box form.
    Private Shared Function DescribeMessageBox() As String
        Dim frm As Form = FindMessageBox()
        Return String.Join(" / ", frm.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(frm))).Where(Function(str) Not String.IsNullOrEmpty(str)))
    End Function

    Friend Sub AssertDone()
        ' Steps still waiting (e.g. a MessageBox that came after the call returned) run here.
        While m_intNext < m_afunSteps.Length AndAlso m_exFailure Is Nothing
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        If m_exFailure IsNot Nothing Then Throw New Exception("UI driver: " & m_exFailure.Message, m_exFailure)
    End Sub

    Friend Shared Function Find(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(frm) frm.Visible)
    End Function

    ' Mono's MessageBox is a form of its own; its caption tells "Information" from "Error".
    Private Shared Function FindMessageBox() As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(frm) frm.Visible AndAlso frm.GetType.Name = "MessageBoxForm")
    End Function

    Friend Shared Function CloseMessageBox(ByRef strCaption As String) As Boolean
        Return AnswerMessageBox(DialogResult.OK, strCaption)
    End Function

    Friend Shared Function AnswerMessageBox(ByVal drAnswer As DialogResult, Optional ByRef strCaption As String = Nothing) As Boolean
        Dim frm As Form = FindMessageBox()
        If frm Is Nothing Then Return False
        strCaption = frm.Text
        frm.DialogResult = drAnswer
        Return True
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_tmrTick.Dispose()
    End Sub
End Class
