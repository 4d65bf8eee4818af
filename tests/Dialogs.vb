Imports System.Reflection

''' <summary>
''' Answers the modal windows that open while a test runs, the newest first, each with the next
''' answer: a button named by Name or by its text without "&amp;", or a Sub(f) run on the window,
''' which closes it. A window left when the answers have run out is closed.
''' Seen keeps each window answered, Messages the text of each message box among them.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private ReadOnly answers As Queue(Of Object)
    Private WithEvents timer As New Timer With {.Interval = 100}
    Private busy As Form
    Public ReadOnly Seen As New List(Of Form)
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(ParamArray answers() As Object)
        Me.answers = New Queue(Of Object)(answers)
        timer.Start()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            Dim f As Form = Application.OpenForms(i)
            If f Is busy Then Exit For
            If f.Modal AndAlso f.Visible Then
                Seen.Add(f)
                Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(f)))
                Dim answer As Object = If(answers.Count > 0, answers.Dequeue(), Nothing)
                ' Run from the window's own message loop, so that a window the answer opens is
                ' answered by the next tick.
                busy = f
                f.BeginInvoke(New MethodInvoker(Sub()
                                                    Try
                                                        If TypeOf answer Is [Delegate] Then
                                                            DirectCast(answer, [Delegate]).DynamicInvoke(f)
                                                        ElseIf answer IsNot Nothing Then
                                                            Find(f, CStr(answer)).PerformClick()
                                                        Else
                                                            f.Close()
                                                        End If
                                                    Finally
                                                        busy = Nothing
                                                    End Try
                                                End Sub))
                Exit For
            End If
        Next
    End Sub

    Private Shared Function Find(ByVal parent As Control, ByVal name As String) As Button
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso (c.Name = name OrElse c.Text.Replace("&", "") = name) Then Return c
            Dim inner As Button = Find(c, name)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
