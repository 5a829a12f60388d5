''' <summary>
''' Lets the user pick a calendar date: accepting records the selection start in DateSelected, shows
''' it on FrmSyncLogic's label and sets its DateStarted flag; cancelling only closes.
''' </summary>
Public Class FrmDate

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        FrmSyncLogic.DateStarted = True
        ' The short date format follows the current culture, so the stored text depends on
        ' regional settings.
        DateSelected = MocFecha.SelectionStart.ToShortDateString
        FrmSyncLogic.LblDate.Text = DateSelected
        FrmSyncLogic.LblDate.Width = 67
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
