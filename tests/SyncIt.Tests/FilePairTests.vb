''' <summary>
''' Drives the files tab of the shared Form_Main through the App helpers and checks the form and the
''' disk after each action. Fill writes the fields, Adding wraps Fill and the add click into an
''' Action, and AddPair runs that Action synchronously. Failing cases hand the Action to Message
''' instead, which posts it and catches the message box it raises. Each test works in folders named
''' after itself under App.Root, so all tests share one program and database but no files.
''' </summary>
Public Class FilePairTests

    ''' <summary>
    ''' Fills the files tab; the name typed into TxtFile1 is mirrored into TxtFile2.
    ''' </summary>
    Private Shared Sub Fill(ByVal id As String, ByVal dir1 As String, ByVal dir2 As String, ByVal name As String)
        Main.TabControl1.SelectedTab = Main.TabPage2
        Main.TxtFileId.Text = id
        Main.TxtFilePath1.Text = dir1
        Main.TxtFilePath2.Text = dir2
        Main.TxtFile1.Text = name
    End Sub

    ''' <summary>
    ''' The add click is returned as an Action rather than run here, so Message can post it with
    ''' BeginInvoke; running it through Invoke would block while the modal box is open.
    ''' </summary>
    Private Shared Function Adding(ByVal id As String, ByVal dir1 As String, ByVal dir2 As String, ByVal name As String) As Action
        Return Sub()
                   Fill(id, dir1, dir2, name)
                   Main.BtnAddFile.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Invoke returns only after the click handler ends, so the copy and the list update are done
    ''' when the asserts read them; this is used only where no box is expected.
    ''' </summary>
    Private Shared Sub AddPair(ByVal id As String, ByVal dir1 As String, ByVal dir2 As String, ByVal name As String)
        Ui(Adding(id, dir1, dir2, name))
    End Sub

    <Fact>
    Public Sub AddingAPairCopiesTheFileWritesTheMarkersAndListsIt()
        Dim dir1 = Folder("fadd1")
        Dim dir2 = Folder("fadd2")
        File.WriteAllText(Path.Combine(dir1, "a.txt"), "text")
        AddPair("fadd", dir1, dir2, "a.txt")
        ' Read at once, with no WaitFor, because the copy happens inside the click handler.
        Assert.Equal("text", File.ReadAllText(Path.Combine(dir2, "a.txt")))
        ' Both sides hold both markers, each being that side's folder and file name joined by a
        ' literal backslash, whatever the platform's separator.
        For Each side In {dir1, dir2}
            Assert.Equal(dir1 & "\a.txt", File.ReadAllText(Path.Combine(side, "a.txt-sync1.syncit")))
            Assert.Equal(dir2 & "\a.txt", File.ReadAllText(Path.Combine(side, "a.txt-sync2.syncit")))
        Next
        ' Rows joins sub-items with "|", so a row reads id, folder 1, name 1, folder 2, name 2.
        Assert.Contains("fadd|" & dir1 & "|a.txt|" & dir2 & "|a.txt", Rows(Main.LocalFileListView))
        ' All five fields, TxtFile2 included, are expected to be emptied by a successful add.
        Assert.Equal({"", "", "", "", ""}, Ui(Function() {Main.TxtFileId.Text, Main.TxtFilePath1.Text, Main.TxtFilePath2.Text, Main.TxtFile1.Text, Main.TxtFile2.Text}))

        ' With the file on both sides, neither is copied over the other and the pair is still stored.
        File.WriteAllText(Path.Combine(dir1, "both.txt"), "one")
        File.WriteAllText(Path.Combine(dir2, "both.txt"), "two")
        AddPair("faddboth", dir1, dir2, "both.txt")
        Assert.Equal({"one", "two"}, {File.ReadAllText(Path.Combine(dir1, "both.txt")), File.ReadAllText(Path.Combine(dir2, "both.txt"))})
        Assert.Contains("faddboth|" & dir1 & "|both.txt|" & dir2 & "|both.txt", Rows(Main.LocalFileListView))
    End Sub

    <Fact>
    Public Sub ABlankFieldAnIdInUseOrNoFileAddsNothingAndASecondSideFileIsCopiedBack()
        Dim before = Rows(Main.LocalFileListView).Length
        Dim dir1 = Folder("fbad1")
        Dim dir2 = Folder("fbad2")
        ' dir2 is left blank, so the blank check fires first.
        Assert.Equal("There can't be blank spaces", Message(Adding("fbad", dir1, "", "b.txt")))
        ' "SeedFile" differs only in case from the seeded "seedfile" and still counts as in use.
        Assert.Equal("That ID is already in use." & vbNewLine & "Please select another one.", Message(Adding("SeedFile", dir1, dir2, "b.txt")))
        ' Neither folder holds b.txt yet.
        Assert.Equal("At least one of the files MUST exist", Message(Adding("fbad", dir1, dir2, "b.txt")))
        Assert.Equal(before, Rows(Main.LocalFileListView).Length)
        ' An empty dir1 shows that no rejected add wrote a marker.
        Assert.Empty(Directory.GetFiles(dir1))

        ' Once side 2 has the file, the same id that was rejected above is accepted, and the file
        ' is copied to side 1.
        File.WriteAllText(Path.Combine(dir2, "b.txt"), "second")
        AddPair("fbad", dir1, dir2, "b.txt")
        Assert.Equal("second", File.ReadAllText(Path.Combine(dir1, "b.txt")))
        Assert.Equal(before + 1, Rows(Main.LocalFileListView).Length)
    End Sub

    <Fact>
    Public Sub RemovingAPairDeletesOnlyThatRow()
        ' Each id gets its own two folders, such as fkeep1 and fkeep2, and needs c.txt on side 1
        ' to pass the existence check.
        For Each id In {"fkeep", "fdrop"}
            File.WriteAllText(Path.Combine(Folder(id & "1"), "c.txt"), id)
            AddPair(id, Folder(id & "1"), Folder(id & "2"), "c.txt")
        Next
        ' Selecting the row and then clicking the list is what enables the delete button.
        ClickRow(Main.LocalFileListView, "fdrop")
        Ui(AddressOf Main.BtnDelFile.PerformClick)
        Dim ids = Rows(Main.LocalFileListView).Select(Function(row) row.Split("|"c)(0))
        Assert.DoesNotContain("fdrop", ids)
        Assert.Contains("fkeep", ids)
        Assert.False(Ui(Function() Main.BtnDelFile.Enabled))
    End Sub

    <Fact>
    Public Sub FilePairSyncsBothWays()
        Dim file1 = Path.Combine(Folder("fsync1"), "d.txt")
        Dim file2 = Path.Combine(Folder("fsync2"), "d.txt")
        File.WriteAllText(file1, "start")
        AddPair("fsync", Path.GetDirectoryName(file1), Path.GetDirectoryName(file2), "d.txt")
        ' A second pair added after it must not make the first pair's events run twice.
        File.WriteAllText(Path.Combine(Folder("fsync1"), "e.txt"), "next")
        AddPair("fsyncnext", Path.GetDirectoryName(file1), Path.GetDirectoryName(file2), "e.txt")
        ' Lets the copies that the adds started finish, so the rounds begin from a settled state.
        Quiet()

        ' text tracks the expected content, which reads "start two one" after round 1.
        Dim text = "start"
        For round = 1 To 3
            text &= " two"
            File.AppendAllText(file2, " two")
            ' WaitFor counts an IOException from reading during a copy as not yet.
            WaitFor(Function() File.ReadAllText(file1) = text)
            Quiet()
            text &= " one"
            File.AppendAllText(file1, " one")
            WaitFor(Function() File.ReadAllText(file2) = text)
            Quiet()
        Next

        ' A write that can't be copied yet, as its program still holds the file, must not stop
        ' the other side from syncing afterwards.
        For Each pair In {Tuple.Create(file1, file2), Tuple.Create(file2, file1)}
            ' FileShare.None makes every other open of this file fail until the block ends, so the
            ' write is seen but can't be copied yet.
            Using held As New FileStream(pair.Item1, FileMode.Append, FileAccess.Write, FileShare.None)
                held.WriteByte(AscW("!"c))
                held.Flush()
                ' Gives the program time to react to the write while the file is still held.
                Quiet()
            End Using
            Quiet()
            ' The new text names the side being written, so each pass writes different content.
            File.WriteAllText(pair.Item2, "after " & pair.Item2)
            WaitFor(Function() File.ReadAllText(pair.Item1) = "after " & pair.Item2)
            Quiet()
        Next
    End Sub
End Class
