Imports SyncLogic

''' <summary>
''' Drives FrmSyncLogic through its own controls, just as a user would, against folders created
''' under a random temporary root. xUnit makes a new instance for each test, so each test gets its
''' own root, and Dispose deletes that root. Folder builds a source or backup folder with a chosen
''' last-write time, which decides whether a pair counts as outdated. Main adds the pairs to a shown
''' window. PickDate answers the modal FrmDate from its Shown event, because ShowDialog blocks until
''' the dialog closes.
''' </summary>
Public Class SyncLogicTests
    Implements IDisposable

    Private ReadOnly _Root As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes recursively, because the folders still hold the files that the tests wrote.
        If IO.Directory.Exists(_Root) Then IO.Directory.Delete(_Root, True)
    End Sub

    ' A folder under the test's own temporary folder, holding files that contain their own names,
    ' last written at When.
    Private Function Folder(ByVal Name As String, ByVal [When] As Date, ByVal ParamArray Files() As String) As String
        Dim _Path As String = IO.Path.Combine(_Root, Name)
        IO.Directory.CreateDirectory(_Path)
        For Each _File As String In Files
            IO.File.WriteAllText(IO.Path.Combine(_Path, _File), _File)
        Next
        ' Set after the files are written, because creating files in a folder updates its
        ' last-write time and would undo When.
        IO.Directory.SetLastWriteTime(_Path, [When])
        Return _Path
    End Function

    ' A shown main window with each source and destination typed in and added.
    Private Shared Function Main(ByVal ParamArray Pairs() As String) As FrmSyncLogic
        Dim _Main As New FrmSyncLogic
        ' Shown first so that Load runs and the window is live before rows are added.
        _Main.Show()
        ' Reads the arguments as source, destination pairs. An odd count fails on the missing
        ' destination.
        For _Index As Integer = 0 To Pairs.Length - 1 Step 2
            _Main.TxtSource.Text = Pairs(_Index)
            _Main.TxtDestination.Text = Pairs(_Index + 1)
            _Main.BtnAdd.PerformClick()
        Next
        Return _Main
    End Function

    ' The application as the program starts it, with its main form handed out.
    Private Class StartedApplication
        Inherits Global.SyncLogic.My.MyApplication

        Public Function CreateMainForm() As Form
            ' Sets MainForm to the form that the application starts with.
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Public Sub StartOpensTheMainWindowTitledWithTheUserRole()
        Dim _Main As Form = New StartedApplication().CreateMainForm()
        _Main.Show()
        Assert.IsType(Of FrmSyncLogic)(_Main)
        ' The test expects the base title SyncLogic followed by the role suffix that Load adds.
        Assert.Equal("SyncLogic" & If(IsUserAdministrator(), " (Administrator)", " (Standard user)"), _Main.Text)
        _Main.Close()
    End Sub

    <Fact>
    Public Sub AddPutsTheTypedFoldersInOneRow()
        Dim _Main As FrmSyncLogic = Main("/data/Photos", "/backup/Photos")
        Assert.Equal(1, _Main.DgvDirectories.Rows.Count)
        Assert.Equal("/data/Photos", _Main.DgvDirectories.Rows(0).Cells(0).Value)
        Assert.Equal("/backup/Photos", _Main.DgvDirectories.Rows(0).Cells(1).Value)
    End Sub

    ' Presses Date on the main window and answers FrmDate with OK or Cancel once it shows.
    Private Shared Sub PickDate(ByVal Main As FrmSyncLogic, ByVal Day As Date, ByVal Ok As Boolean)
        ' The default instance is the one that the main window opens when it names FrmDate.
        Dim _Dialog As FrmDate = Global.SyncLogic.My.Forms.FrmDate
        ' The handler has to be attached before the click, because ShowDialog does not return
        ' until one of these buttons closes the dialog.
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
        ' Uses the default instance, the same one the dialog sees when it names FrmSyncLogic.
        Dim _Main As FrmSyncLogic = Global.SyncLogic.My.Forms.FrmSyncLogic
        _Main.Show()
        Dim _Before As String = _Main.LblDate.Text

        ' Cancel comes first, while DateStarted is still False, so any change would come from the
        ' cancel.
        PickDate(_Main, New Date(2026, 3, 9), False)
        Assert.False(_Main.DateStarted)
        Assert.Equal(_Before, _Main.LblDate.Text)

        PickDate(_Main, New Date(2026, 3, 9), True)
        Assert.True(_Main.DateStarted)
        ' DateSelected holds the date as a short-date string, not as a Date.
        Assert.Equal(New Date(2026, 3, 9).ToShortDateString, DateSelected)
        Assert.Equal(DateSelected, _Main.LblDate.Text)
        _Main.Close()
    End Sub

    <Fact>
    Public Sub SynchronizeCopiesOutdatedPairsAndReportsTheirNamesAndSize()
        ' Backups dated a day back are older than their sources, so both pairs count as outdated.
        Dim _Backup1 As String = Folder("Backup1", Now.AddDays(-1))
        Dim _Backup2 As String = Folder("Backup2", Now.AddDays(-1))
        Dim _Main As FrmSyncLogic = Main(Folder("Photos", Now, "a.jpg"), _Backup1, Folder("Music", Now, "song.mp3"), _Backup2)
        _Main.BtnSync.PerformClick()
        Assert.True(IO.File.Exists(IO.Path.Combine(_Backup1, "a.jpg")))
        Assert.True(IO.File.Exists(IO.Path.Combine(_Backup2, "song.mp3")))
        ' The 13 is the 5 characters of "a.jpg" plus the 8 of "song.mp3", because each file holds
        ' its own name.
        Assert.Equal("Synchronized Photos,Music: 13 Bytes in the source folders.", _Main.LblStatus.Text)
    End Sub

    <Fact>
    Public Sub SynchronizeStopsOnAnEmptyGridAMissingFolderOrPairsUpToDate()
        ' The backup is newer than Photos, so this pair counts as up to date.
        Dim _Backup As String = Folder("Backup", Now)
        Dim _Photos As String = Folder("Photos", Now.AddDays(-1), "a.jpg")
        Dim _Missing As String = IO.Path.Combine(_Root, "Missing")
        Dim _Main As FrmSyncLogic = Main()
        _Main.BtnSync.PerformClick()
        Assert.Equal("There is nothing to synchronize.", _Main.LblStatus.Text)

        ' The existing Photos pair comes first, yet the missing folder is still reported by its
        ' full path.
        _Main = Main(_Photos, _Backup, _Missing, _Backup)
        _Main.BtnSync.PerformClick()
        Assert.Equal("The folder " & _Missing & " does not exist.", _Main.LblStatus.Text)

        _Main = Main(_Photos, _Backup)
        _Main.BtnSync.PerformClick()
        Assert.Equal("The folders Photos are up to date.", _Main.LblStatus.Text)
        ' Nothing is copied when the pairs are up to date.
        Assert.False(IO.File.Exists(IO.Path.Combine(_Backup, "a.jpg")))
    End Sub

    <Fact>
    Public Sub SynchronizeSinceAPickedDateLeavesOlderFilesUncopied()
        Dim _Backup As String = Folder("Backup", Now.AddDays(-1))
        Dim _Photos As String = Folder("Photos", Now, "old.jpg", "new.jpg")
        ' A 2020 date falls before the 2025 cutoff, so /MAXAGE skips this file.
        IO.File.SetLastWriteTime(IO.Path.Combine(_Photos, "old.jpg"), New Date(2020, 1, 1))
        Dim _Main As FrmSyncLogic = Main(_Photos, _Backup)
        ' Sets the flag and the date directly instead of going through the dialog.
        _Main.DateStarted = True
        DateSelected = New Date(2025, 1, 1).ToShortDateString
        _Main.BtnSync.PerformClick()
        Assert.True(IO.File.Exists(IO.Path.Combine(_Backup, "new.jpg")))
        Assert.False(IO.File.Exists(IO.Path.Combine(_Backup, "old.jpg")))
    End Sub

    <Fact>
    Public Sub ConcatDirectoriesSourceNamesTheSourceFolders()
        ' Only the last path segment of each source is kept, and the folders need not exist.
        Assert.Equal("Photos,Music", ConcatDirectoriesSource(Main("/tmp/x/Photos", "/tmp/y/Backup", "/tmp/x/Music", "/tmp/y/Songs").DgvDirectories))
    End Sub

    <Fact>
    Public Sub ComparesDateDirectoriesReturnsOnlyOutdatedPairsByName()
        Dim _Outdated() As String = Nothing
        Dim _Destinations() As String = Nothing
        ' Photos is newer than Backup1, so that pair is outdated. Music is older than Backup2, so
        ' that one is not.
        Dim _Pairs As FrmSyncLogic = Main(Folder("Photos", Now), Folder("Backup1", Now.AddDays(-1)),
                                          Folder("Music", Now.AddDays(-1)), Folder("Backup2", Now))
        Assert.False(ComparesDateDirectories(_Pairs.DgvDirectories, _Outdated, _Destinations))
        Assert.Equal({"Photos"}, _Outdated)
        ' Both arrays hold folder names, not full paths.
        Assert.Equal({"Backup1"}, _Destinations)

        ' Reset so the next assert can show that an up-to-date check leaves the array untouched.
        _Outdated = Nothing
        _Pairs.DgvDirectories.Rows.RemoveAt(0)
        ' Once only the Music pair is left, nothing is outdated and the method returns True.
        Assert.True(ComparesDateDirectories(_Pairs.DgvDirectories, _Outdated, _Destinations))
        Assert.Null(_Outdated)
    End Sub

    <Fact>
    Public Sub ConcatDirectoriesPutsNoCommaAfterTheLastNameAndNothingForNone()
        Assert.Equal("Photos,Music", ConcatDirectories({"Photos", "Music"}))
        ' An empty array gives Nothing, not an empty string.
        Assert.Null(ConcatDirectories({}))
    End Sub

    <Fact>
    Public Sub FormatBytesScalesUpToGB()
        Assert.Equal("512 Bytes", FormatBytes(512))
        ' Units step by 1024: 1536 / 1024 = 1.5.
        Assert.Equal("1.5 KB", FormatBytes(1536))
        Assert.Equal("3 MB", FormatBytes(3 * 1024 ^ 2))
        ' GB is the largest unit, so 5 TB shows as 5120 GB.
        Assert.Equal("5120 GB", FormatBytes(5 * 1024 ^ 4))
    End Sub
End Class
