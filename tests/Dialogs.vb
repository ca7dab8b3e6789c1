Imports System.Reflection

''' <summary>
''' Answers the modal windows (dialogs and message boxes) that a job opens while a test drives
''' it: each window that opens is handed, in order, to the next answer given, on the UI thread.
''' A window with no answer left is closed, and every window's caption and text are kept.
''' When Dialogs are nested, the newest one answers until it is disposed.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly seen As New HashSet(Of Form)
    Private Shared ReadOnly active As New Stack(Of Dialogs)
    Private WithEvents timer As New Timer With {.Interval = 50}
    Public ReadOnly Shown As New List(Of String)

    Public Sub New(ParamArray answer() As Action(Of Form))
        For Each a As Action(Of Form) In answer
            answers.Enqueue(a)
        Next
        active.Push(Me)
        timer.Start()
    End Sub

    ''' <summary>The caption and text of a window: a message box's own text, or the form's.</summary>
    Public Shared Function TextOf(ByVal f As Form) As String
        Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return f.Text & ": " & If(fld Is Nothing, "", CStr(fld.GetValue(f)))
    End Function

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        If active.Peek() IsNot Me Then Exit Sub
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Visible AndAlso f.Modal AndAlso seen.Add(f) Then
                Shown.Add(TextOf(f))
                If answers.Count > 0 Then
                    answers.Dequeue()(f)
                Else
                    f.Close()
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Closes the window with the given result, as its OK or Cancel button would.</summary>
    Public Shared Sub Close(ByVal f As Form, ByVal result As DialogResult)
        f.DialogResult = result
        f.Close()
    End Sub

    ''' <summary>The control of that name anywhere in the window.</summary>
    Public Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If active.Peek() Is Me Then active.Pop()
        timer.Stop()
        timer.Dispose()
        ' The job leaves its closed windows to the garbage collector; under Mono the finalizer of
        ' an owned window lays out its owner on the finalizer thread and can crash the run, so
        ' they are disposed here, on the UI thread.
        For Each f As Form In seen
            If Not f.Visible AndAlso Not f.IsDisposed Then f.Dispose()
        Next
    End Sub
End Class
