''' <summary>
''' Collects source and destination folder pairs in a grid and mirrors them with Robocopy. A click
''' on Sync runs its checks in order, and the first one that fails sets the status label and stops:
''' an empty grid, no Robocopy found, a missing folder, then every pair up to date. Otherwise each
''' pair is copied with /E, limited by /MAXAGE when a date was picked. Robocopy runs one pair at a
''' time, and the sizes of all source files are added up afterwards. The status names the outdated
''' sources and shows that total, for example "Synchronized Photos,Music: 13 Bytes in the source
''' folders."
''' </summary>
Public Class FrmSyncLogic
    ' Set by FrmDate when a day is picked: Robocopy then copies only files changed since DateSelected.
    Public DateStarted As Boolean

    Private Sub FrmSyncLogic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text &= If(IsUserAdministrator(), " (Administrator)", " (Standard user)")
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        DgvDirectories.Rows.Add(TxtSource.Text, TxtDestination.Text)
    End Sub

    Private Sub BtnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDate.Click
        FrmDate.ShowDialog()
    End Sub

    Private Sub BtnSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSync.Click
        Dim _RobocopyPath As String = Nothing
        Dim _MyPath As String = Nothing
        Dim _OutdatedSource() As String = Nothing
        Dim _OutdatedDestination() As String = Nothing
        Dim _DirectoriesSource() As String = Nothing
        Dim _DirectoriesDestination() As String = Nothing
        Dim _Arguments As String
        Dim _Bytes As Double
        If DgvDirectories.Rows.Count = 0 Then
            LblStatus.Text = "There is nothing to synchronize."
        ElseIf Not FindRobocopyPath(_RobocopyPath) Then
            LblStatus.Text = "Robocopy was not found."
        ElseIf Not CheckDirectories(DgvDirectories, _MyPath) Then
            LblStatus.Text = "The folder " & _MyPath & " does not exist."
        ElseIf ComparesDateDirectories(DgvDirectories, _OutdatedSource, _OutdatedDestination) Then
            LblStatus.Text = "The folders " & ConcatDirectoriesSource(DgvDirectories) & " are up to date."
        Else
            LoadMatrices(DgvDirectories, _DirectoriesSource, _DirectoriesDestination)
            For _Index As Integer = 0 To _DirectoriesSource.Count - 1
                ' Paths are quoted so that paths with spaces stay one argument. /E copies
                ' subfolders, including empty ones.
                _Arguments = """" & _DirectoriesSource(_Index) & """ """ & _DirectoriesDestination(_Index) & """ /E"
                ' /MAXAGE leaves out files older than the day. DateSelected is a short-date string
                ' that CDate parses with the current culture, so 1/1/2025 becomes
                ' /MAXAGE:20250101.
                If DateStarted Then _Arguments &= " /MAXAGE:" & Format(CDate(DateSelected), "yyyyMMdd")
                ' Waiting keeps the copies one pair at a time and makes the size count read the
                ' folder only after its copy has finished.
                Process.Start(_RobocopyPath, _Arguments).WaitForExit()
                ' Counts every file in the source tree, including subfolders and files that
                ' /MAXAGE skipped, so the total is the size of the source, not of what was copied.
                For Each _File As IO.FileInfo In New IO.DirectoryInfo(_DirectoriesSource(_Index)).GetFiles("*", IO.SearchOption.AllDirectories)
                    _Bytes += _File.Length
                Next
            Next
            LblStatus.Text = "Synchronized " & ConcatDirectories(_OutdatedSource) & ": " & FormatBytes(_Bytes) & " in the source folders."
        End If
    End Sub
End Class
