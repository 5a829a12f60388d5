Public Class FrmSyncLogic
    ' Set by FrmDate when a day is picked: Robocopy then copies only files changed since DateSelected.
    Public DateStarted As Boolean

    Private Sub FrmSyncLogic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text &= If(IsUserAdministrator(), " (Administrator)", " (Standard user)")
    End Sub

    Private Sub BtnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDate.Click
        FrmDate.ShowDialog()
    End Sub
End Class
