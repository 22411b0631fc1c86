' Test helpers for the tray program's windows. Every window, WinForms timer and mdlStartUp.Main run
' on one thread of their own (UiThread.Run): the docked-device watcher's timer belongs to the thread
' that first ran Main. Modal loops (Application.Run, ShowDialog, MessageBox) run on that thread, so a
' UiDriver timer inside them plays the user's part, one step after another.
Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

Friend Module UiThread
    ''' <summary>
    ''' Work items for the UI thread, run strictly one after another in the order they were added.
    ''' </summary>
    Private ReadOnly m_bcWork As New BlockingCollection(Of Action)
    Private m_thrUi As Thread

    Friend Sub Run(ByVal actWork As Action)
        SyncLock m_bcWork
            ' The thread is made once, under the lock, and reused by later calls, so forms and
            ' timers made in one call stay on the same thread for the next. WinForms windows and
            ' dialogs need a single-threaded apartment, and that must be set before Start.
            If m_thrUi Is Nothing Then
                m_thrUi = New Thread(Sub()
                                         For Each act As Action In m_bcWork.GetConsumingEnumerable()
                                             act()
                                         Next
                                     End Sub) With {.IsBackground = True}
                m_thrUi.SetApartmentState(ApartmentState.STA)
                m_thrUi.Start()
            End If
        End SyncLock
        ' The caller blocks until its own item has run. An exception from the work is carried back
        ' and rethrown here with its original stack trace, so the test fails on its own thread.
        Dim exFailure As Exception = Nothing
        Using evDone As New ManualResetEventSlim()
            m_bcWork.Add(Sub()
                             Try
                                 actWork()
                             Catch ex As Exception
                                 exFailure = ex
                             Finally
                                 evDone.Set()
                             End Try
                         End Sub)
            evDone.Wait()
        End Using
        If exFailure IsNot Nothing Then ExceptionDispatchInfo.Capture(exFailure).Throw()
    End Sub

    ' Private members of a module or form, by name (a WithEvents field is a property).
    Friend Function GetMember(ByVal objTarget As Object, ByVal strName As String) As Object
        ' A Type target stands for static members, such as a module's, and is read with a Nothing
        ' instance.
        Dim tp As Type = If(TypeOf objTarget Is Type, DirectCast(objTarget, Type), objTarget.GetType())
        Dim objInstance As Object = If(TypeOf objTarget Is Type, Nothing, objTarget)
        Const bf As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static Or BindingFlags.Instance
        Dim pi As PropertyInfo = tp.GetProperty(strName, bf)
        If pi IsNot Nothing Then Return pi.GetValue(objInstance)
        ' GetField does not see private fields declared in base types, so the loop walks up the
        ' base chain until some type declares the name.
        While tp.GetField(strName, bf) Is Nothing
            tp = tp.BaseType
        End While
        Return tp.GetField(strName, bf).GetValue(objInstance)
    End Function

    Friend Sub CallMember(ByVal objTarget As Object, ByVal strName As String, ParamArray aobjArgs() As Object)
        Dim tp As Type = If(TypeOf objTarget Is Type, DirectCast(objTarget, Type), objTarget.GetType())
        Dim mi As MethodInfo = tp.GetMethod(strName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static Or BindingFlags.Instance)
        Try
            mi.Invoke(If(TypeOf objTarget Is Type, Nothing, objTarget), aobjArgs)
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ' Lets the thread's messages run until funCondition holds (or the time is up).
    Friend Function PumpUntil(ByVal funCondition As Func(Of Boolean), Optional ByVal intSeconds As Integer = 20) As Boolean
        ' DoEvents lets pending messages and timer ticks run, so UiDriver steps and form events
        ' keep moving while this waits. It gives False once intSeconds have passed, 20 by default.
        Dim dtmEnd As Date = Date.Now.AddSeconds(intSeconds)
        While Not funCondition()
            If Date.Now > dtmEnd Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return True
    End Function
End Module

Friend Class UiDriver
    Implements IDisposable

    ''' <summary>
    ''' A WinForms timer ticks on the thread that created it, and only while that thread pumps
    ''' messages. A driver must therefore be made on the UI thread. It tries the head step every 200
    ''' ms.
    ''' </summary>
    Private WithEvents m_tmrTick As New System.Windows.Forms.Timer With {.Interval = 200}
    Private ReadOnly m_queSteps As New Queue(Of Func(Of Boolean))
    ''' <summary>
    ''' Set once at construction, so all the steps together share one 60-second budget.
    ''' </summary>
    Private ReadOnly m_dtmDeadline As Date = Date.Now.AddSeconds(60)
    Private m_exFailure As Exception

    Friend Sub New(ParamArray afunSteps() As Func(Of Boolean))
        For Each funStep In afunSteps
            m_queSteps.Enqueue(funStep)
        Next
        m_tmrTick.Start()
    End Sub

    Private Sub m_tmrTick_Tick(sender As Object, e As EventArgs) Handles m_tmrTick.Tick
        ' Stopped first because a step may open a modal window, and its nested message loop would
        ' deliver further ticks of this same timer.
        m_tmrTick.Stop()
        Try
            ' A step returns False while its window is not there yet. It then stays at the head
            ' and is tried again on the next tick.
            If m_queSteps.Peek()() Then m_queSteps.Dequeue()
            If m_queSteps.Count > 0 AndAlso Date.Now > m_dtmDeadline Then
                Throw New TimeoutException("UI step " & m_queSteps.Count & " from the end never happened. Open: " &
                    String.Join("; ", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).Select(Function(f) String.Join(" ", GetTexts(f)))))
            End If
        Catch ex As Exception
            ' On failure the error is kept, the remaining steps are dropped, and every form is
            ' closed with the loops exited. This lets any blocked ShowDialog or Application.Run
            ' return to the test.
            m_exFailure = ex
            m_queSteps.Clear()
            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                frm.Close()
            Next
            Application.Exit()
        End Try
        ' Restarted only while steps remain, so an emptied queue leaves the timer stopped.
        If m_queSteps.Count > 0 Then m_tmrTick.Start()
    End Sub

    Friend Sub AssertDone()
        ' There is no timeout of its own here. The tick's deadline check ends a step that never
        ' succeeds.
        While m_queSteps.Count > 0 AndAlso m_exFailure Is Nothing
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        If m_exFailure IsNot Nothing Then ExceptionDispatchInfo.Capture(m_exFailure).Throw()
    End Sub

    ' A step that opens a modal window (actOpen blocks until it closes) and plays afunSteps inside.
    Friend Shared Function Modal(ByVal actOpen As Action, ParamArray afunSteps() As Func(Of Boolean)) As Func(Of Boolean)
        ' The nested driver is made on the same thread as the outer one, and its timer ticks
        ' inside actOpen's modal loop. The outer step reports done only after the inner steps have
        ' all run.
        Return Function()
                   Using objDriver As New UiDriver(afunSteps)
                       actOpen()
                       objDriver.AssertDone()
                   End Using
                   Return True
               End Function
    End Function

    Friend Shared Function Find(Of T As Form)() As T
        ' Gives Nothing when no visible form of that type is open, so a step can return False and
        ' retry.
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(frm) frm.Visible)
    End Function

    ' A step in Mono's own file dialog: type the file's name and press Open.
    Friend Shared Function ChooseFile(ByVal dlg As FileDialog, ByVal strFile As String) As Func(Of Boolean)
        Return Function()
                   ' Until the dialog's inner form is shown, the step returns False and is
                   ' retried.
                   If Not DirectCast(GetMember(dlg, "form"), Form).Visible Then Return False
                   DirectCast(GetMember(dlg, "fileNameComboBox"), Control).Text = strFile
                   DirectCast(GetMember(dlg, "openSaveButton"), Button).PerformClick()
                   Return True
               End Function
    End Function

    ' A step in Mono's own folder dialog: press OK on the folder it opened at.
    Friend Shared Function ChooseFolder(ByVal dlg As FolderBrowserDialog) As Func(Of Boolean)
        Return Function()
                   If Not DirectCast(GetMember(dlg, "form"), Form).Visible Then Return False
                   DirectCast(GetMember(dlg, "okButton"), Button).PerformClick()
                   Return True
               End Function
    End Function

    ' Mono's MessageBox is a form of its own; its text is the message.
    Friend Shared Function CloseMessageBox(ByRef strMessage As String) As Boolean
        Dim frm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType.Name = "MessageBoxForm")
        If frm Is Nothing Then Return False
        strMessage = String.Join(" ", GetTexts(frm))
        ' Setting DialogResult on a modal form closes it, which makes the pending MessageBox.Show
        ' return.
        frm.DialogResult = DialogResult.OK
        Return True
    End Function

    Private Shared Function GetTexts(ByVal ctl As Control) As List(Of String)
        ' The control's own text and, depth first, all its children's. A control with a private
        ' msgbox_text field has that value added too.
        Dim lst As New List(Of String) From {ctl.Text}
        For Each ctlChild As Control In ctl.Controls
            lst.AddRange(GetTexts(ctlChild))
        Next
        Dim fi = ctl.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fi IsNot Nothing Then lst.Add(CStr(fi.GetValue(ctl)))
        Return lst
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the timer ends its ticks.
        m_tmrTick.Dispose()
    End Sub
End Class
