' Helper routines for working with pairs of folders listed in a grid, where column 0 holds the
' source path and the other column holds the destination. The grid rows can be checked for
' existing folders, copied into parallel source and destination arrays indexed by row, compared by
' last-write time, or reduced to a comma-separated list of folder names. Other helpers test
' administrator rights, format byte counts for display, and look for Robocopy.exe in the system
' directory.
Option Explicit On

Imports System.Security.Principal

Module Synclogic
    ' The day picked in FrmDate, as short-date text; used when FrmSyncLogic.DateStarted is set.
    Public DateSelected As String
    ''' <summary>
    ''' Devuelve Verdadero si el usuario con el que inicio sesión como administrador o si fue como usuario estándar
    ''' sin habilitar el control de cuentas de usuario
    ''' </summary>
    Public Function IsUserAdministrator() As Boolean
        ' Any failure while reading the identity or its role is treated as not being an
        ' administrator.
        Try
            'Recuperamos la identidad del usuario actual
            Dim user As WindowsIdentity = WindowsIdentity.GetCurrent()
            Dim principal As New WindowsPrincipal(user)

            'Comprobamos si es administrador
            Return principal.IsInRole(WindowsBuiltInRole.Administrator)
        Catch e As UnauthorizedAccessException
            Return False
        Catch e As Exception
            Return False
        End Try
    End Function
    Public Function FormatBytes(ByVal NumBytes As Double) As String
        Dim _Multiplos As Integer
        ' The loop divides by 1024 at most three times, so GB is the largest unit. For example,
        ' 5,000,000 becomes 4882.81 and then 4.77 MB, and 1536 becomes 1.5 KB.
        Do While NumBytes >= 1024 And _Multiplos < 3
            NumBytes /= 1024
            _Multiplos += 1
        Loop
        NumBytes = Math.Round(NumBytes, 2)
        Select Case _Multiplos
            Case 0
                Return NumBytes.ToString & " Bytes"
            Case 1
                Return NumBytes.ToString & " KB"
            Case 2
                Return NumBytes.ToString & " MB"
            Case Else
                Return NumBytes.ToString & " GB"
        End Select
    End Function
    Public Sub LoadMatrices(ByVal DgView As DataGridView, ByRef DirectoriesSource() As String, ByRef DirectoriesDestination() As String)
        Dim _Index As Integer
        ' Both arrays are resized to one slot per grid row, so the same index links a source to
        ' its destination.
        ReDim Preserve DirectoriesSource(DgView.Rows.Count - 1)
        ReDim Preserve DirectoriesDestination(DgView.Rows.Count - 1)
        For Each _Row As DataGridViewRow In DgView.Rows
            For Each _Cell As DataGridViewCell In _Row.Cells
                ' Column 0 fills the source slot, and any other column fills the destination slot,
                ' so with extra columns the last one wins.
                If _Cell.ColumnIndex = 0 Then
                    DirectoriesSource(_Index) = _Cell.Value.ToString
                Else
                    DirectoriesDestination(_Index) = _Cell.Value.ToString
                End If
            Next
            _Index += 1
        Next
    End Sub
    ''' <summary>
    ''' Returns True when no destination folder is older than its source. For each row whose
    ''' destination LastWriteTime is earlier, it appends the two folder names (not full paths) to
    ''' the ByRef arrays. If no row is stale, the arrays are left as passed.
    ''' </summary>
    Public Function ComparesDateDirectories(ByVal DgView As DataGridView, ByRef DirSource() As String, ByRef DirDestination() As String) As Boolean
        Dim _Index As Integer
        Dim _DirSourceInfo As System.IO.DirectoryInfo = Nothing
        Dim _DirDestinationInfo As System.IO.DirectoryInfo = Nothing
        Dim _Response As Boolean = True
        For Each _Row As DataGridViewRow In DgView.Rows
            For Each _Cell As DataGridViewCell In _Row.Cells
                If _Cell.ColumnIndex = 0 Then
                    _DirSourceInfo = New System.IO.DirectoryInfo(_Cell.Value.ToString)
                Else
                    _DirDestinationInfo = New System.IO.DirectoryInfo(_Cell.Value.ToString)
                End If
            Next
            ' Each row sets both DirectoryInfo variables again before this comparison, because
            ' every row has a cell in column 0 and in the other column.
            If _DirDestinationInfo.LastWriteTime < _DirSourceInfo.LastWriteTime Then
                ReDim Preserve DirSource(_Index)
                ReDim Preserve DirDestination(_Index)
                DirSource(_Index) = _DirSourceInfo.Name
                DirDestination(_Index) = _DirDestinationInfo.Name
                _Response = False
                _Index += 1
            End If
        Next
        Return _Response
    End Function
    ''' <summary>
    ''' Joins the items with commas and no trailing comma, so {"A","B","C"} gives "A,B,C". An empty
    ''' array skips the loop and returns Nothing.
    ''' </summary>
    Public Function ConcatDirectories(ByVal Directorios() As String) As String
        Dim _x As Int16
        Dim _Elementos As String = Nothing
        Dim _Ult As Int16 = Directorios.Count - 1
        For _x = 0 To _Ult
            If _x = _Ult Then
                _Elementos += Directorios(_x)
            Else
                _Elementos &= Directorios(_x) & ","
            End If
        Next
        Return _Elementos
    End Function
    ''' <summary>
    ''' Collects only the last segment of each row's column-0 path. For example, C:\Data\Photos
    ''' contributes "Photos" to the comma-separated result.
    ''' </summary>
    Public Function ConcatDirectoriesSource(ByVal DgView As DataGridView) As String
        Dim _DirSourceInfo As System.IO.DirectoryInfo = Nothing
        Dim _DirectoriesSource() As String = Nothing
        Dim _Index As Int16 = Nothing
        For Each _Row As DataGridViewRow In DgView.Rows
            For Each _Cell As DataGridViewCell In _Row.Cells
                If _Cell.ColumnIndex = 0 Then
                    _DirSourceInfo = New System.IO.DirectoryInfo(_Cell.Value.ToString)
                End If
            Next
            ReDim Preserve _DirectoriesSource(_Index)
            _DirectoriesSource(_Index) = _DirSourceInfo.Name
            _Index += 1
        Next
        Return ConcatDirectories(_DirectoriesSource)
    End Function
    ''' <summary>
    ''' Checks every cell, both sources and destinations, and stops at the first path that does not
    ''' exist. That path is returned through MyPath, which is left unchanged when all the paths
    ''' exist.
    ''' </summary>
    Public Function CheckDirectories(ByVal DgView As DataGridView, ByRef MyPath As String) As Boolean
        For Each _Row As DataGridViewRow In DgView.Rows
            For Each _Cell As DataGridViewCell In _Row.Cells
                If Not FileIO.FileSystem.DirectoryExists(_Cell.Value.ToString) Then
                    MyPath = _Cell.Value.ToString
                    Return False
                End If
            Next
        Next
        Return True
    End Function
    ''' <summary>
    ''' Only the Windows system directory is searched. When the file is missing, RobocopyPath is set
    ''' to an empty string and the function returns False.
    ''' </summary>
    Public Function FindRobocopyPath(ByRef RobocopyPath As String) As Boolean
        If System.IO.File.Exists(Environment.SystemDirectory & "\Robocopy.exe") Then
            RobocopyPath = Environment.SystemDirectory & "\Robocopy.exe"
            Return True
        Else
            RobocopyPath = ""
            Return False
        End If
    End Function
End Module
