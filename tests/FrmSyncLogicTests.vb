Imports SyncLogic

Public Class FrmSyncLogicTests

    ' The application as the program starts it, with its main form handed out.
    Private Class StartedApplication
        Inherits Global.SyncLogic.My.MyApplication

        Public Function CreateMainForm() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Public Sub StartOpensTheMainWindowTitledWithTheUserRole()
        Dim _Main As Form = New StartedApplication().CreateMainForm()
        _Main.Show()
        Assert.IsType(Of FrmSyncLogic)(_Main)
        Assert.Equal("SyncLogic" & If(IsUserAdministrator(), " (Administrator)", " (Standard user)"), _Main.Text)
        _Main.Close()
    End Sub

    ' Presses Date on the main window and answers FrmDate with OK or Cancel once it shows.
    Private Shared Sub PickDate(ByVal Main As FrmSyncLogic, ByVal Day As Date, ByVal Ok As Boolean)
        Dim _Dialog As FrmDate = Global.SyncLogic.My.Forms.FrmDate
        AddHandler _Dialog.Shown, Sub()
                                      _Dialog.MocFecha.SelectionStart = Day
                                      If Ok Then _Dialog.BtnAceptar.PerformClick() Else _Dialog.BtnCancel.PerformClick()
                                  End Sub
        Main.BtnDate.PerformClick()
        ' Shown comes once a form, so the next pick gets a new dialog.
        _Dialog.Dispose()
    End Sub

    <Fact>
    Public Sub DateOkSetsThePickedDayAndCancelChangesNothing()
        Dim _Main As FrmSyncLogic = Global.SyncLogic.My.Forms.FrmSyncLogic
        _Main.Show()
        Dim _Before As String = _Main.LblDate.Text

        PickDate(_Main, New Date(2026, 3, 9), False)
        Assert.False(_Main.DateStarted)
        Assert.Equal(_Before, _Main.LblDate.Text)

        PickDate(_Main, New Date(2026, 3, 9), True)
        Assert.True(_Main.DateStarted)
        Assert.Equal(New Date(2026, 3, 9).ToShortDateString, DateSelected)
        Assert.Equal(DateSelected, _Main.LblDate.Text)
        _Main.Close()
    End Sub
End Class
