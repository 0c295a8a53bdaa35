''' <summary>
''' Keeps one FileSystemWatcher per stored file pair on each side and copies a changed file over its
''' partner. Each creation sub disposes the watchers from its last run, then builds one watcher per
''' row of its path and name listboxes, so it must run after those listboxes are reloaded. A change
''' on side 1 copies file1 onto file2 and a change on side 2 copies back, each only when Raise
''' returns True, with Lower called afterwards.
''' </summary>
Module FFSW

    ' The watchers that the last run of each creation sub made; the next run stops them first.
    Private fsw1 As IO.FileSystemWatcher() = {}
    Private fsw2 As IO.FileSystemWatcher() = {}

    ' Below you will find the sub routine that will watch files for activity
    Sub FileSysWatchers1xCreation()
        ' Skipping Nothing matters because each array has one more slot than it has watchers.
        For Each old In fsw1
            If old IsNot Nothing Then old.Dispose()
        Next
        ' The bound is the item count, so 3 rows give slots 0 to 3, and slot 3 stays Nothing.
        Dim count As Integer, fsw(Form_Main.FilePath1Listbox.Items.Count) As IO.FileSystemWatcher

        For count = 0 To Form_Main.FilePath1Listbox.Items.Count - 1
            fsw(count) = New IO.FileSystemWatcher

            Dim Path As String = Form_Main.FilePath1Listbox.Items.Item(count).ToString
            ' Paths and names are paired by index, so File1Listbox needs at least as many rows, in
            ' the same order, as FilePath1Listbox.
            Dim Name As String = Form_Main.File1Listbox.Items.Item(count).ToString

            fsw(count).Path = Path
            fsw(count).EnableRaisingEvents = True
            fsw(count).IncludeSubdirectories = False
            fsw(count).Filter = Name
            fsw(count).NotifyFilter = IO.NotifyFilters.LastWrite
            AddHandler fsw(count).Changed, AddressOf FSW1Changed
        Next
        fsw1 = fsw
    End Sub

    Sub FSW1Changed(ByVal source As System.Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim filepath As String = e.FullPath

        If Raise("fsyncing1", "fsyncing2") Then
            Try
                ' Both markers sit beside the changed file, and CreateFileSyncItFiles writes them,
                ' holding the first and second full path.
                Dim file1 As String = My.Computer.FileSystem.ReadAllText(filepath & "-sync1.syncit")
                Dim file2 As String = My.Computer.FileSystem.ReadAllText(filepath & "-sync2.syncit")
                My.Computer.FileSystem.CopyFile(file1, file2, True)
            Catch ex As IO.IOException
                ' A missing marker, or a file still held open, ends this sync; fsyncing1 still drops below.
            End Try
            ' The copy's write to the other file happens before this five-second wait and before
            ' Lower is called.
            System.Threading.Thread.Sleep(5000)
            Lower("fsyncing1")
        End If
    End Sub
    Sub FileSysWatchers2xCreation()
        For Each old In fsw2
            If old IsNot Nothing Then old.Dispose()
        Next
        Dim count As Integer, fsw(Form_Main.FilePath2Listbox.Items.Count) As IO.FileSystemWatcher

        For count = 0 To Form_Main.FilePath2Listbox.Items.Count - 1
            fsw(count) = New IO.FileSystemWatcher

            Dim Path As String = Form_Main.FilePath2Listbox.Items.Item(count).ToString
            Dim Name As String = Form_Main.File2Listbox.Items.Item(count).ToString

            fsw(count).Path = Path
            fsw(count).EnableRaisingEvents = True
            fsw(count).IncludeSubdirectories = False
            fsw(count).Filter = Name
            fsw(count).NotifyFilter = IO.NotifyFilters.LastWrite
            AddHandler fsw(count).Changed, AddressOf FSW2Changed
        Next
        fsw2 = fsw
    End Sub

    Sub FSW2Changed(ByVal source As System.Object, ByVal e As System.IO.FileSystemEventArgs)
        Dim filepath As String = e.FullPath

        If Raise("fsyncing2", "fsyncing1") Then
            Try
                Dim file1 As String = My.Computer.FileSystem.ReadAllText(filepath & "-sync1.syncit")
                Dim file2 As String = My.Computer.FileSystem.ReadAllText(filepath & "-sync2.syncit")
                My.Computer.FileSystem.CopyFile(file2, file1, True)
            Catch ex As IO.IOException
            End Try
            System.Threading.Thread.Sleep(5000)
            Lower("fsyncing2")
        End If
    End Sub

End Module
