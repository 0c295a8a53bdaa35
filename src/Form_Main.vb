' Main window of a folder and file sync tool that registers pairs of directories or pairs of
' same-named files under a user-chosen ID and lists them again after each change. Load connects to
' the database before the directory and file lists are refreshed. Add handlers validate the text
' boxes, reject an ID already shown in the ID list box, call the Create*SyncItFiles and Add*Sync
' helpers, then reload the matching list. Remove handlers pass the ID of the selected list view
' row to the Remove*Sync helpers. Minimizing hides the window behind a tray icon, and clicking the
' icon restores it.
Imports System.Data.SqlServerCe
Imports System.IO

Public Class Form_Main

#Region "Loading Form + UI"

    ''' <summary>
    ''' ConnectToDatabase runs before both reloads, so the lists are only filled once a connection
    ''' has been attempted.
    ''' </summary>
    Private Sub Form_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lblsyncit.Text = "SyncIt! " & My.Settings.syncitversion & " SB"
        ConnectToDatabase()
        ReloadDBDirRelated()
        ReloadDBFileRelated()
        EnableGlass()
    End Sub

#End Region

#Region "Add/Remove sync(DIR)"

#Region "Add"

    Private Sub Btnadddir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnadddir.Click
        ' All three boxes must be non-empty; a single space counts as non-empty and passes.
        If Not Txtid.Text = String.Empty And Not Txtdir1.Text = String.Empty And Not Txtdir2.Text = String.Empty Then
            ' Missing folders are created before the ID is checked, so they remain on disk even if
            ' the ID is then rejected.
            Dim dir1Exists As Boolean = My.Computer.FileSystem.DirectoryExists(Txtdir1.Text)
            Dim dir2Exists As Boolean = My.Computer.FileSystem.DirectoryExists(Txtdir2.Text)
            If dir1Exists = False Then
                My.Computer.FileSystem.CreateDirectory(Txtdir1.Text)
            End If
            If dir2Exists = False Then
                My.Computer.FileSystem.CreateDirectory(Txtdir2.Text)
            End If
            ' FindStringExact ignores case and returns NoMatches when no entry matches, so "Docs"
            ' and "docs" count as the same ID.
            Dim idindex As Integer = IDListbox.FindStringExact(Txtid.Text)
            If idindex = ListBox.NoMatches Then
                ' The helper calls run in this order, and the text boxes are cleared only after
                ' ReloadDBDirRelated has refreshed the lists.
                CreateSyncitFiles(Txtdir1.Text, Txtdir2.Text)
                AddDirSync(Txtid.Text, Txtdir1.Text, Txtdir2.Text)
                ReloadDBDirRelated()
                Txtid.Clear()
                Txtdir1.Clear()
                Txtdir2.Clear()
            Else
                MsgBox("That ID is already in use." & vbNewLine & "Please select another one.")
            End If
        Else
            MsgBox("There can't be blank spaces")
        End If
    End Sub

#End Region

#Region "Select DIR"

    Private Sub BtnSelectdir1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectdir1.Click
        ' The ShowDialog result is not checked, so the box gets whatever SelectedPath holds after
        ' the dialog closes, including after a cancel.
        SelectFolderDialog1.ShowDialog()
        Txtdir1.Text = SelectFolderDialog1.SelectedPath
    End Sub

    Private Sub BtnSelectdir2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectdir2.Click
        SelectFolderDialog2.ShowDialog()
        Txtdir2.Text = SelectFolderDialog2.SelectedPath
    End Sub

#End Region

#Region "Remove"

    Private Sub LocalDirListView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocalDirListView.Click
        ' Btndeldir is enabled only by a click on LocalDirListView, and later code relies on a row
        ' being selected there.
        Btndeldir.Enabled = True
    End Sub

    Private Sub Btndeldir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btndeldir.Click
        ' A VB array bound is its upper index, so three entries in Path1Listbox give four slots (0
        ' to 3), and the loop fills 0 to 2.
        Dim watchers1(Path1Listbox.Items.Count) As System.IO.FileSystemWatcher
        Dim watchers2(Path2Listbox.Items.Count) As System.IO.FileSystemWatcher

        For i = 0 To Path1Listbox.Items.Count - 1
            watchers1(i) = New System.IO.FileSystemWatcher
            watchers1(i).Dispose()
        Next

        For i = 0 To Path2Listbox.Items.Count - 1
            watchers2(i) = New System.IO.FileSystemWatcher
            watchers2(i).Dispose()
        Next

        ' The first column text of the first selected row is passed as the ID to remove; with no
        ' row selected, SelectedItems(0) throws.
        RemoveDirSync(LocalDirListView.SelectedItems(0).Text)
        ' This call blocks the UI thread for five seconds before the button is disabled and the
        ' lists reload.
        Threading.Thread.Sleep(5000)
        Btndeldir.Enabled = False
        ReloadDBDirRelated()
        Txtid.Clear()
        Txtdir1.Clear()
        Txtdir2.Clear()
    End Sub

#End Region

#End Region

#Region "Add/Remove sync(FILE)"

#Region "Select files to sync"

    Private Sub BtnSelectFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectFile1.Click
        SelectFileFolderDialog1.ShowDialog()
        TxtFilePath1.Text = SelectFileFolderDialog1.SelectedPath
    End Sub

    Private Sub BtnSelectFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelectFile2.Click
        SelectFileFolderDialog2.ShowDialog()
        TxtFilePath2.Text = SelectFileFolderDialog2.SelectedPath
    End Sub

#End Region

#Region "Add"

    Private Sub BtnAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddFile.Click
        If Not TxtFileId.Text = String.Empty And Not TxtFilePath1.Text = String.Empty And Not TxtFilePath2.Text = String.Empty Then
            Dim idindex As Integer = FileIDListbox.FindStringExact(TxtFileId.Text)
            If idindex = ListBox.NoMatches Then
                Dim file1, file2 As Boolean
                ' Each full path is the folder plus a backslash plus the name, e.g. "C:\A" and
                ' "x.txt" give "C:\A\x.txt".
                file1 = My.Computer.FileSystem.FileExists(TxtFilePath1.Text & "\" & TxtFile1.Text)
                file2 = My.Computer.FileSystem.FileExists(TxtFilePath2.Text & "\" & TxtFile2.Text)
                ' The file is copied only toward a side that lacks it, and not at all when both have
                ' it; this CopyFile overload does not overwrite and raises an error if the destination
                ' exists.
                If file1 = True And file2 = False Then
                    My.Computer.FileSystem.CopyFile(TxtFilePath1.Text & "\" & TxtFile1.Text, TxtFilePath2.Text & "\" & TxtFile2.Text)
                Else
                    If file2 = True And file1 = False Then
                        My.Computer.FileSystem.CopyFile(TxtFilePath2.Text & "\" & TxtFile2.Text, TxtFilePath1.Text & "\" & TxtFile1.Text)
                    End If
                End If
                ' When neither file exists, nothing is copied and no sync entry is stored.
                ' Otherwise both files now exist, either from the start or after the copy above.
                If file1 = False And file2 = False Then
                    MsgBox("At least one of the files MUST exist")
                Else
                    ' The ID, the two folders and the two names are passed separately to
                    ' AddFileSync, while CreateFileSyncItFiles receives the joined full paths.
                    CreateFileSyncItFiles(TxtFilePath1.Text & "\" & TxtFile1.Text, TxtFilePath2.Text & "\" & TxtFile2.Text)
                    AddFileSync(TxtFileId.Text, TxtFilePath1.Text, TxtFile1.Text, TxtFilePath2.Text, TxtFile2.Text)
                    ReloadDBFileRelated()
                    TxtFileId.Clear()
                    TxtFilePath1.Clear()
                    TxtFilePath2.Clear()
                    TxtFile1.Clear()
                    TxtFile2.Clear()
                End If
            Else
                MsgBox("That ID is already in use." & vbNewLine & "Please select another one.")
            End If
        Else
            MsgBox("There can't be blank spaces")
        End If
    End Sub

#End Region

#Region "Remove"

    Private Sub BtnDelFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelFile.Click
        Dim watchers1(FilePath1Listbox.Items.Count) As System.IO.FileSystemWatcher
        Dim watchers2(FilePath2Listbox.Items.Count) As System.IO.FileSystemWatcher

        For i = 0 To FilePath1Listbox.Items.Count - 1
            watchers2(i) = New System.IO.FileSystemWatcher
            watchers2(i).Dispose()
        Next

        For i = 0 To FilePath2Listbox.Items.Count - 1
            watchers2(i) = New System.IO.FileSystemWatcher
            watchers2(i).Dispose()
        Next

        ' As with directories, the ID comes from the selected row of LocalFileListView, and this
        ' button is enabled only by a click on that view.
        RemoveFileSync(LocalFileListView.SelectedItems(0).Text)
        Threading.Thread.Sleep(5000)
        BtnDelFile.Enabled = False
        ReloadDBFileRelated()
        TxtFileId.Clear()
        TxtFilePath1.Clear()
        TxtFilePath2.Clear()
    End Sub

#End Region

#Region "Alter file1 and file2 at the same time"

    ''' <summary>
    ''' Both name boxes mirror each other. Setting TxtFile2 raises its TextChanged, which writes
    ''' back the same text. A TextBox raises no event when its text is unchanged, so the loop stops
    ''' there.
    ''' </summary>
    Private Sub TxtFile1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFile1.TextChanged
        TxtFile2.Text = TxtFile1.Text
    End Sub

    Private Sub TxtFile2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFile2.TextChanged
        TxtFile1.Text = TxtFile2.Text
    End Sub

#End Region

    Private Sub LocalFileListView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocalFileListView.Click
        BtnDelFile.Enabled = True
    End Sub

#End Region

#Region "Show tools form"

    ''' <summary>
    ''' Both tool buttons open the same Form_Tools instance through the VB default form.
    ''' </summary>
    Private Sub BtnShowTools1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowTools1.Click
        Form_Tools.Show()
    End Sub

    Private Sub BtnShowTools2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowTools2.Click
        Form_Tools.Show()
    End Sub

#End Region

#Region "Notify Icon"

    Private Sub NotifyIconSI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIconSI.Click
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        NotifyIconSI.Visible = False
    End Sub

    ''' <summary>
    ''' Minimizing hides the window from the taskbar and shows the tray icon. NotifyIconSI_Click
    ''' reverses both steps and restores the normal window state.
    ''' </summary>
    Private Sub Form_Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If WindowState = FormWindowState.Minimized Then
            NotifyIconSI.Visible = True
            Me.Hide()
        End If
    End Sub

#End Region

End Class
