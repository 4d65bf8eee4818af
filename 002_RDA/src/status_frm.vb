' Shows a status window with a cancel button. Closing the window and pressing cancel both go
' through the overridable SendEvent hook, so a derived form can react in one place.
Option Strict Off

Public Class status_frm
    Public Delegate Sub ProcessedRecord(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Custom Event UpdateStatus As ProcessedRecord
        AddHandler(ByVal value As ProcessedRecord)
        End AddHandler
        RemoveHandler(ByVal value As ProcessedRecord)
        End RemoveHandler
        RaiseEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        End RaiseEvent
    End Event

    Private Sub status_frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Handles pending window messages while the form loads.
        Application.DoEvents()
    End Sub

    Protected Overridable Sub SendEvent(ByVal e As System.EventArgs)
    End Sub


    Private Sub status_frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SendEvent(e)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        SendEvent(e)
        ' Hides the window rather than closing it, so the same instance can be shown again.
        Me.Hide()
    End Sub
End Class
