Imports System.Reflection

''' <summary>
''' Answers the modal windows that open while a test runs, newest first: each gets the button
''' named, by Name or by its text without "&amp;", at its place in the list. A modal window left
''' when the list has run out is closed. Messages keeps the text of each message box answered.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private ReadOnly answers As Queue(Of String)
    Private WithEvents timer As New Timer With {.Interval = 100}
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(ParamArray buttons() As String)
        answers = New Queue(Of String)(buttons)
        timer.Start()
    End Sub

    Private Sub timer_Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            Dim f As Form = Application.OpenForms(i)
            If f.Modal AndAlso f.Visible Then
                Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Dim button As Button = If(answers.Count > 0, Find(f, answers.Peek()), Nothing)
                If button Is Nothing AndAlso answers.Count > 0 Then Continue For
                If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(f)))
                If button Is Nothing Then
                    f.Close()
                Else
                    answers.Dequeue()
                    button.PerformClick()
                End If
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
