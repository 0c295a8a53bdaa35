''' <summary>
''' Writes marker files that name a synced pair into both sides: each sync1 marker holds path1 and
''' each sync2 marker holds path2, and older text is overwritten.
''' </summary>
Module FileSystem

    Sub CreateSyncitFiles(ByVal path1, ByVal path2)
        'Create sync files for both directories
        My.Computer.FileSystem.WriteAllText(path1 & "\sync1.syncit", path1, False)
        My.Computer.FileSystem.WriteAllText(path2 & "\sync1.syncit", path1, False)
        My.Computer.FileSystem.WriteAllText(path1 & "\sync2.syncit", path2, False)
        My.Computer.FileSystem.WriteAllText(path2 & "\sync2.syncit", path2, False)
    End Sub
    ''' <summary>
    ''' Here the paths are files, so each marker is the file path plus a suffix, which is what the
    ''' FFSW change handlers read back.
    ''' </summary>
    Sub CreateFileSyncItFiles(ByVal path1, ByVal path2)
        'Create sync files for both directories
        My.Computer.FileSystem.WriteAllText(path1 & "-sync1.syncit", path1, False)
        My.Computer.FileSystem.WriteAllText(path2 & "-sync1.syncit", path1, False)
        My.Computer.FileSystem.WriteAllText(path1 & "-sync2.syncit", path2, False)
        My.Computer.FileSystem.WriteAllText(path2 & "-sync2.syncit", path2, False)
    End Sub

End Module
