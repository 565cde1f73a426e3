Imports System.Reflection

''' <summary>
''' While it lives, hands each modal window that opens (a message box or a dialog) to the handler,
''' from the window's own message loop, and keeps what each one said.
''' </summary>
Public Class Modals
    Implements IDisposable

    Private ReadOnly seen As New HashSet(Of Form)
    Private ReadOnly timer As New Timer With {.Interval = 25}
    Private ReadOnly handler As Action(Of Form)
    Public ReadOnly Said As New List(Of String)
    Private failure As Exception

    Public Sub New(handler As Action(Of Form))
        Me.handler = handler
        AddHandler timer.Tick, AddressOf Look
        timer.Start()
    End Sub

    ''' <summary>Answers every modal window with the result, e.g. OK or Yes.</summary>
    Public Shared Function Reply(result As DialogResult) As Modals
        Return New Modals(Sub(f) f.DialogResult = result)
    End Function

    ''' <summary>A message box's text, or a window's caption.</summary>
    Public Shared Function TextOf(f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
    End Function

    Private Sub Look(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If f.Modal AndAlso f.Visible AndAlso seen.Add(f) Then
                Said.Add(TextOf(f))
                f.BeginInvoke(Sub() Handle(f))
            End If
        Next
    End Sub

    Private Sub Handle(f As Form)
        Try
            handler(f)
        Catch ex As Exception
            ' A failing handler closes the window, so the test ends, and fails at Dispose.
            failure = If(failure, ex)
            f.Close()
        End Try
        ' Mono runs this inside its wait for the next message, so a closing dialog's loop only sees
        ' that it may end when a real message comes: post an empty one.
        If Not f.IsDisposed Then PostNull(f)
    End Sub

    Private Shared Sub PostNull(f As Form)
        Dim xplat = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim post = xplat.GetMethod("PostMessage", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static)
        post.Invoke(Nothing, {f.Handle, [Enum].ToObject(post.GetParameters()(1).ParameterType, 0), IntPtr.Zero, IntPtr.Zero})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception("A window's handler failed", failure)
    End Sub
End Class
