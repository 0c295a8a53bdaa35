' Mirrors two sets of folders onto each other: each path in Form_Main's Path1Listbox and
' Path2Listbox gets a FileSystemWatcher, and that watcher's events copy, delete or rename the
' matching item on the other side. The folder paths of both sides come from sync1.syncit and
' sync2.syncit in the folder where the event happened, not from the list boxes. The settings
' counters syncing1 and syncing2 are raised through Raise and dropped through Lower. They shut one
' side out while the other syncs, so the changes a sync writes are not synced back. Each creation
' sub reads its list box only when it runs, so later list changes take effect at its next run.
Imports System.IO

Module FSW

    ' The watchers that the last run of each creation sub made; the next run stops them first.
    Private watchers1 As FileSystemWatcher() = {}
    Private watchers2 As FileSystemWatcher() = {}

    ' Guards the syncing counters of both modules, so that no two handlers both see the other
    ' side's counter down, and no raise or drop is lost.
    Private ReadOnly counters As New Object

    ''' <summary>
    ''' Raises the counter setting by one if the other side's counter is below one, as one step, and
    ''' says whether it did.
    ''' </summary>
    Friend Function Raise(ByVal counter As String, ByVal other As String) As Boolean
        ' The test and the increment happen under one lock. Only the opposite counter is tested,
        ' so several side-1 handlers can raise syncing1 together, for example from 0 to 2. Any
        ' side-2 Raise then returns False until both have lowered it back to 0.
        SyncLock counters
            If My.Settings(other) < 1 Then
                My.Settings(counter) += 1
                Return True
            End If
        End SyncLock
        Return False
    End Function

    ''' <summary>
    ''' Undoes one successful Raise. The handlers call it only after Raise returned True, so each
    ''' counter returns to its value from before the sync.
    ''' </summary>
    Friend Sub Lower(ByVal counter As String)
        SyncLock counters
            My.Settings(counter) -= 1
        End SyncLock
    End Sub

    Public Sub SysWatchers1xCreation()

        ' The previous run's watchers are disposed first, so a path removed from the list stops
        ' raising events and no path ends up with two watchers syncing it twice.
        For Each old In watchers1
            If old IsNot Nothing Then old.Dispose()
        Next
        ' A VB array bound is the upper index, so this array has Count + 1 slots and the last one
        ' stays Nothing, which the disposal loop skips. With Count 0 the array is one Nothing slot
        ' and no watcher is made.
        Dim watchers(Form_Main.Path1Listbox.Items.Count) As FileSystemWatcher
        Dim i As Integer
        For i = 0 To Form_Main.Path1Listbox.Items.Count - 1
            watchers(i) = New FileSystemWatcher()
            Dim currentpath = Form_Main.Path1Listbox.Items(i).ToString()
            watchers(i).Path = currentpath
            watchers(i).EnableRaisingEvents = True
            ' Only items directly in the watched folder are reported, so e.Name in the handlers is
            ' a bare name that can be joined to the other side's folder path.
            watchers(i).IncludeSubdirectories = False
            watchers(i).Filter = "*.*"
            ' LastWrite brings Changed events for content edits, while FileName and DirectoryName
            ' bring creates, deletes and renames of files and folders.
            watchers(i).NotifyFilter = (IO.NotifyFilters.FileName Or IO.NotifyFilters.DirectoryName Or IO.NotifyFilters.LastWrite)
            AddHandler watchers(i).Changed, AddressOf SW1Changed
            AddHandler watchers(i).Deleted, AddressOf SW1Deleted
            AddHandler watchers(i).Renamed, AddressOf SW1Renamed
            AddHandler watchers(i).Created, AddressOf SW1Created

        Next
        watchers1 = watchers

    End Sub


    ''' <summary>
    ''' rootsync is the folder that holds the item, for example "C:\A\doc.txt" gives "C:\A". That
    ''' folder must contain sync1.syncit and sync2.syncit, whose text is the side-1 and side-2
    ''' folder path. If either file is missing, ReadAllText throws and the event is not synced.
    ''' </summary>
    Public Sub SW1Changed(ByVal source As System.Object, ByVal e As FileSystemEventArgs)
        ' Mono raises a watcher's events on parallel threads; like Windows, they are handled one at a time.
        SyncLock source

            ' Cuts at the last slash or backslash, which gives the watched folder itself because
            ' subfolders are not watched.
            Dim rootsync = e.FullPath.Remove(e.FullPath.LastIndexOfAny("\/"))

            ' Side 1 syncs only while syncing2 is below 1. While a side-2 sync is running, the
            ' events its writes cause in side-1 folders fail this check and are dropped.
            If Raise("syncing1", "syncing2") Then
                Try
                    Dim path1 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync1.syncit")
                    Dim path2 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync2.syncit")
                    ' Copies the whole side-1 folder over side 2, overwriting existing files,
                    ' rather than only the changed item. Files that exist only on side 2 are left
                    ' in place.
                    My.Computer.FileSystem.CopyDirectory(path1, path2, True)
                Catch ex As IOException
                    ' A missing marker, or a file that its program still holds open, ends this
                    ' sync; the next event tries again, and the counter still drops below.
                End Try
                ' The counter stays raised for five seconds after the copy. Events that side 2's
                ' watchers raise for the copied files can arrive late, and they still find
                ' syncing1 up and are ignored.
                Threading.Thread.Sleep(5000)
                Lower("syncing1")

            End If

        End SyncLock
    End Sub


    Public Sub SW1Deleted(ByVal source As System.Object, ByVal e As FileSystemEventArgs)
        SyncLock source

            Dim rootsync = e.FullPath.Remove(e.FullPath.LastIndexOfAny("\/"))

            If Raise("syncing1", "syncing2") Then
                Try
                    Dim path1 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync1.syncit")
                    Dim path2 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync2.syncit")

                    ' For example, deleting "C:\A\doc.txt" when sync2.syncit holds "D:\B" checks
                    ' "D:\B\doc.txt". The event does not say whether a file or a folder went away,
                    ' so both checks run.
                    Dim isfile = My.Computer.FileSystem.FileExists(path2 + "\" + e.Name)

                    If isfile Then

                        ' Skips the recycle bin. A dialog appears only if the delete fails. Called on FileIO.FileSystem
                        ' because Mono's My.Computer.FileSystem.DeleteFile deletes a folder of that name instead.
                        FileIO.FileSystem.DeleteFile(path2 + "\" + e.Name, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)

                    End If

                    ' This check runs after the file delete. The recursive Delete removes the
                    ' mirrored folder and everything in it.
                    Dim isdirectory = My.Computer.FileSystem.DirectoryExists(path2 + "\" + e.Name)

                    If isdirectory Then

                        IO.Directory.Delete(path2 + "\" + e.Name, True)

                    End If
                Catch ex As IOException
                End Try
                Threading.Thread.Sleep(5000)
                Lower("syncing1")

            End If

        End SyncLock
    End Sub


    Public Sub SW1Renamed(ByVal source As System.Object, ByVal e As RenamedEventArgs)
        SyncLock source

            Dim rootsync = e.FullPath.Remove(e.FullPath.LastIndexOfAny("\/"))

            If Raise("syncing1", "syncing2") Then
                Try
                    Dim path1 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync1.syncit")
                    Dim path2 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync2.syncit")

                    ' The old name is looked up on side 2 and that item is renamed in place, since
                    ' RenameFile and RenameDirectory take only the new name. For example, renaming
                    ' "a.txt" to "b.txt" turns "D:\B\a.txt" into "D:\B\b.txt".
                    Dim isfile = My.Computer.FileSystem.FileExists(path2 + "\" + e.OldName)

                    If isfile Then

                        My.Computer.FileSystem.RenameFile(path2 + "\" + e.OldName, e.Name)

                    End If

                    Dim isdirectory = My.Computer.FileSystem.DirectoryExists(path2 + "\" + e.OldName)

                    If isdirectory Then

                        My.Computer.FileSystem.RenameDirectory((path2 + "\" + e.OldName), e.Name)

                    End If
                Catch ex As IOException
                End Try
                Threading.Thread.Sleep(5000)
                Lower("syncing1")

            End If

        End SyncLock
    End Sub

    Public Sub SW1Created(ByVal source As System.Object, ByVal e As FileSystemEventArgs)
        SyncLock source

            Dim rootsync = e.FullPath.Remove(e.FullPath.LastIndexOfAny("\/"))

            If Raise("syncing1", "syncing2") Then
                Try
                    Dim path1 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync1.syncit")
                    Dim path2 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync2.syncit")
                    ' A new item is handled the same way as a change, by a full copy of side 1
                    ' onto side 2, which also carries the new item across.
                    My.Computer.FileSystem.CopyDirectory(path1, path2, True)
                Catch ex As IOException
                End Try
                Threading.Thread.Sleep(5000)
                Lower("syncing1")

            End If

        End SyncLock
    End Sub


    Public Sub SysWatchers2xCreation()

        For Each old In watchers2
            If old IsNot Nothing Then old.Dispose()
        Next
        ' Same layout as SysWatchers1xCreation, but for Path2Listbox and the SW2 handlers, so its
        ' events sync in the other direction.
        Dim watchers(Form_Main.Path2Listbox.Items.Count) As FileSystemWatcher
        Dim i As Integer
        For i = 0 To Form_Main.Path2Listbox.Items.Count - 1
            watchers(i) = New FileSystemWatcher()
            Dim currentpath = Form_Main.Path2Listbox.Items(i).ToString()
            watchers(i).Path = currentpath
            watchers(i).EnableRaisingEvents = True
            watchers(i).IncludeSubdirectories = False
            watchers(i).Filter = "*.*"
            watchers(i).NotifyFilter = (IO.NotifyFilters.FileName Or IO.NotifyFilters.DirectoryName Or IO.NotifyFilters.LastWrite)
            AddHandler watchers(i).Changed, AddressOf SW2Changed
            AddHandler watchers(i).Deleted, AddressOf SW2Deleted
            AddHandler watchers(i).Renamed, AddressOf SW2Renamed
            AddHandler watchers(i).Created, AddressOf SW2Created

        Next
        watchers2 = watchers

    End Sub


    Public Sub SW2Changed(ByVal source As System.Object, ByVal e As FileSystemEventArgs)
        SyncLock source

            Dim rootsync = e.FullPath.Remove(e.FullPath.LastIndexOfAny("\/"))

            ' This mirrors SW1Changed: it tests syncing1, raises syncing2 and copies from the
            ' side-2 path onto the side-1 path.
            If Raise("syncing2", "syncing1") Then
                Try
                    Dim path1 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync1.syncit")
                    Dim path2 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync2.syncit")
                    My.Computer.FileSystem.CopyDirectory(path2, path1, True)
                Catch ex As IOException
                End Try
                Threading.Thread.Sleep(5000)
                Lower("syncing2")

            End If


        End SyncLock
    End Sub


    Public Sub SW2Deleted(ByVal source As System.Object, ByVal e As FileSystemEventArgs)
        SyncLock source

            Dim rootsync = e.FullPath.Remove(e.FullPath.LastIndexOfAny("\/"))

            If Raise("syncing2", "syncing1") Then
                Try
                    Dim path1 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync1.syncit")
                    Dim path2 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync2.syncit")

                    ' Deletes are applied under the side-1 path, the reverse of SW1Deleted, using
                    ' the same file-then-folder checks.
                    Dim isfile = My.Computer.FileSystem.FileExists(path1 + "\" + e.Name)

                    If isfile Then

                        FileIO.FileSystem.DeleteFile(path1 + "\" + e.Name, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)

                    End If

                    Dim isdirectory = My.Computer.FileSystem.DirectoryExists(path1 + "\" + e.Name)

                    If isdirectory Then

                        IO.Directory.Delete(path1 + "\" + e.Name, True)

                    End If
                Catch ex As IOException
                End Try
                Threading.Thread.Sleep(5000)
                Lower("syncing2")

            End If

        End SyncLock
    End Sub


    Public Sub SW2Renamed(ByVal source As System.Object, ByVal e As RenamedEventArgs)
        SyncLock source

            Dim rootsync = e.FullPath.Remove(e.FullPath.LastIndexOfAny("\/"))

            If Raise("syncing2", "syncing1") Then
                Try
                    Dim path1 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync1.syncit")
                    Dim path2 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync2.syncit")

                    ' The old name is looked up under the side-1 path and renamed there to e.Name.
                    Dim isfile = My.Computer.FileSystem.FileExists(path1 + "\" + e.OldName)

                    If isfile Then

                        My.Computer.FileSystem.RenameFile(path1 + "\" + e.OldName, e.Name)

                    End If

                    Dim isdirectory = My.Computer.FileSystem.DirectoryExists(path1 + "\" + e.OldName)

                    If isdirectory Then

                        My.Computer.FileSystem.RenameDirectory((path1 + "\" + e.OldName), e.Name)

                    End If
                Catch ex As IOException
                End Try
                Threading.Thread.Sleep(5000)
                Lower("syncing2")

            End If

        End SyncLock
    End Sub


    Public Sub SW2Created(ByVal source As System.Object, ByVal e As FileSystemEventArgs)
        SyncLock source

            Dim rootsync = e.FullPath.Remove(e.FullPath.LastIndexOfAny("\/"))

            If Raise("syncing2", "syncing1") Then
                Try

                    Dim path1 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync1.syncit")
                    Dim path2 = My.Computer.FileSystem.ReadAllText(rootsync + "\" + "sync2.syncit")
                    My.Computer.FileSystem.CopyDirectory(path2, path1, True)
                Catch ex As IOException
                End Try
                ' Holding syncing2 up for five seconds makes side 1's late events for the copied
                ' files fail their Raise.
                Threading.Thread.Sleep(5000)
                Lower("syncing2")

            End If

        End SyncLock
    End Sub




End Module
