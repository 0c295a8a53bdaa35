''' <summary>
''' Drives the folders tab of the shared Form_Main and checks the form and the disk: the title and
''' stored pairs on start, the folder dialogs, adding, rejecting, removing, and two-way syncing.
''' AddPair sets the three fields and clicks add inside one Invoke, so it returns after the handler
''' has run, and it is used only where no message box is expected. The tests that expect a box post
''' their clicks through Message instead. Each test uses folders named for itself under App.Root, so
''' they share one program without sharing files.
''' </summary>
Public Class FolderPairTests

    Private Shared Sub AddPair(ByVal id As String, ByVal dir1 As String, ByVal dir2 As String)
        Ui(Sub()
               Main.TabControl1.SelectedTab = Main.TabPage1
               Main.Txtid.Text = id
               Main.Txtdir1.Text = dir1
               Main.Txtdir2.Text = dir2
               Main.Btnadddir.PerformClick()
           End Sub)
    End Sub

    <Fact>
    Public Sub StartShowsTheVersionAndListsTheStoredPairs()
        ' The title is expected to hold syncitversion from the settings, between "SyncIt! " and "
        ' SB".
        Assert.Equal("SyncIt! " & Global.SyncIt.My.MySettings.Default.syncitversion & " SB", Ui(Function() Main.Lblsyncit.Text))
        ' Both seed rows were stored before the program started, so finding them shows that the
        ' lists are loaded from the database on start.
        Assert.Contains("seed|" & Folder("seed1") & "|" & Folder("seed2"), Rows(Main.LocalDirListView))
        Assert.Contains("seedfile|" & Folder("seedf1") & "|s.txt|" & Folder("seedf2") & "|s.txt", Rows(Main.LocalFileListView))
    End Sub

    <Fact>
    Public Sub SelectButtonsFillTheirBoxesFromTheFolderDialog()
        Dim chosen = Folder("chosen")
        ' Each tuple holds a tab, its select button, the dialog that button opens, and the box
        ' that the dialog fills.
        For Each pick In {Tuple.Create(Main.TabPage1, Main.BtnSelectdir1, Main.SelectFolderDialog1, Main.Txtdir1),
                          Tuple.Create(Main.TabPage1, Main.BtnSelectdir2, Main.SelectFolderDialog2, Main.Txtdir2),
                          Tuple.Create(Main.TabPage2, Main.BtnSelectFile1, Main.SelectFileFolderDialog1, Main.TxtFilePath1),
                          Tuple.Create(Main.TabPage2, Main.BtnSelectFile2, Main.SelectFileFolderDialog2, Main.TxtFilePath2)}
            Ui(Sub()
                   Main.TabControl1.SelectedTab = pick.Item1
                   ' Presetting SelectedPath makes OK return the chosen folder, and clearing the
                   ' box lets the wait below see only the new value.
                   pick.Item3.SelectedPath = chosen
                   pick.Item4.Clear()
               End Sub)
            ' Opens posts the click, since ShowDialog would hold an Invoke, and finds the dialog
            ' by its title.
            Dim dialog = Opens(AddressOf pick.Item2.PerformClick, Function(f) f.Text = "Browse For Folder")
            Ui(Sub() dialog.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick())
            ' The box is filled once ShowDialog has returned, after the dialog's own loop has ended.
            WaitFor(Function() Ui(Function() pick.Item4.Text <> ""))
            Assert.Equal(chosen, Ui(Function() pick.Item4.Text))
        Next
    End Sub

    <Fact>
    Public Sub AddingAPairCreatesTheFoldersWritesTheMarkersAndListsIt()
        Dim dir1 = Folder("add1")
        ' dir2 is only a path and is never created, so the add itself must create that folder.
        Dim dir2 = Path.Combine(Root, "add2")
        AddPair("add", dir1, dir2)
        ' Folder markers hold bare folder paths with no file name, and each side gets both.
        For Each side In {dir1, dir2}
            Assert.Equal(dir1, File.ReadAllText(Path.Combine(side, "sync1.syncit")))
            Assert.Equal(dir2, File.ReadAllText(Path.Combine(side, "sync2.syncit")))
        Next
        Assert.Contains("add|" & dir1 & "|" & dir2, Rows(Main.LocalDirListView))
        ' A successful add is expected to empty all three fields.
        Assert.Equal({"", "", ""}, Ui(Function() {Main.Txtid.Text, Main.Txtdir1.Text, Main.Txtdir2.Text}))
    End Sub

    <Fact>
    Public Sub ABlankFieldOrAnIdInUseInAnyCaseAddsNothing()
        Dim before = Rows(Main.LocalDirListView).Length
        Assert.Equal("There can't be blank spaces", Message(Sub()
                                                                Main.TabControl1.SelectedTab = Main.TabPage1
                                                                Main.Txtid.Text = "blank"
                                                                Main.Txtdir1.Text = Folder("blank1")
                                                                ' Clearing Txtdir2 leaves one field blank.
                                                                Main.Txtdir2.Clear()
                                                                Main.Btnadddir.PerformClick()
                                                            End Sub))
        Assert.Equal("That ID is already in use." & vbNewLine & "Please select another one.", Message(Sub()
                                                                                                          ' The fields stay as the first case left them;
                                                                                                          ' "SEED" differs only in case from the seeded
                                                                                                          ' "seed", and filling dir2 gets past the blank check
                                                                                                          ' so the ID check is reached.
                                                                                                          Main.Txtid.Text = "SEED"
                                                                                                          Main.Txtdir2.Text = Folder("blank2")
                                                                                                          Main.Btnadddir.PerformClick()
                                                                                                      End Sub))
        Assert.Equal(before, Rows(Main.LocalDirListView).Length)
        ' No marker is written, so a rejected add leaves the folder untouched.
        Assert.False(File.Exists(Path.Combine(Folder("blank1"), "sync1.syncit")))
    End Sub

    <Fact>
    Public Sub RemovingAPairDeletesOnlyThatRow()
        AddPair("keep", Folder("keep1"), Folder("keep2"))
        AddPair("drop", Folder("drop1"), Folder("drop2"))
        ClickRow(Main.LocalDirListView, "drop")
        ' The click on the row is what enables delete, and after the delete the button is expected
        ' to be disabled again.
        Assert.True(Ui(Function() Main.Btndeldir.Enabled))
        Ui(AddressOf Main.Btndeldir.PerformClick)
        Dim ids = Rows(Main.LocalDirListView).Select(Function(row) row.Split("|"c)(0))
        Assert.DoesNotContain("drop", ids)
        Assert.Contains("keep", ids)
        Assert.False(Ui(Function() Main.Btndeldir.Enabled))
    End Sub

    <Fact>
    Public Sub FolderPairSyncsBothWays()
        Dim dir1 = Folder("sync1")
        Dim dir2 = Folder("sync2")
        AddPair("sync", dir1, dir2)
        ' A second pair added after it must not make the first pair's events run twice.
        AddPair("syncnext", Folder("syncnext1"), Folder("syncnext2"))
        Quiet()

        For round = 1 To 3
            ' Each round writes a new file on each side in turn, so round 2 sends "2-2.txt" from
            ' dir2 to dir1 and then "1-2.txt" back.
            Dim name = round & ".txt"
            File.WriteAllText(Path.Combine(dir2, "2-" & name), "two")
            WaitFor(Function() File.Exists(Path.Combine(dir1, "2-" & name)))
            ' Lets each copy settle before the next write goes the other way.
            Quiet()
            File.WriteAllText(Path.Combine(dir1, "1-" & name), "one")
            WaitFor(Function() File.Exists(Path.Combine(dir2, "1-" & name)))
            Quiet()
        Next

        File.WriteAllText(Path.Combine(dir1, "made.txt"), "one")
        Directory.CreateDirectory(Path.Combine(dir1, "sub"))
        ' A new file and a new subfolder must both reach side 2.
        WaitFor(Function() File.Exists(Path.Combine(dir2, "made.txt")) AndAlso Directory.Exists(Path.Combine(dir2, "sub")))
        Quiet()

        File.WriteAllText(Path.Combine(dir2, "made.txt"), "two")
        ' An edit on side 2 must overwrite the copy on side 1.
        WaitFor(Function() File.ReadAllText(Path.Combine(dir1, "made.txt")) = "two")
        Quiet()

        File.Move(Path.Combine(dir1, "made.txt"), Path.Combine(dir1, "moved.txt"))
        ' A rename must arrive as a rename: the new name appears on side 2 and the old one is
        ' gone.
        WaitFor(Function() File.Exists(Path.Combine(dir2, "moved.txt")) AndAlso Not File.Exists(Path.Combine(dir2, "made.txt")))
        Quiet()

        File.Delete(Path.Combine(dir1, "moved.txt"))
        WaitFor(Function() Not File.Exists(Path.Combine(dir2, "moved.txt")))
        Quiet()

        Directory.Delete(Path.Combine(dir2, "sub"))
        ' Deleting a folder on side 2 removes it on side 1, so deletes travel in both directions.
        WaitFor(Function() Not Directory.Exists(Path.Combine(dir1, "sub")))
        Quiet()

        ' A file that its program still holds can't be copied, which must not stop side 2 syncing.
        Using held As New FileStream(Path.Combine(dir1, "held.txt"), FileMode.Create, FileAccess.Write, FileShare.None)
            ' Held with FileShare.None, the new file can't be read by the program until the block
            ' ends.
            held.WriteByte(AscW("!"c))
            held.Flush()
            Quiet()
        End Using
        Quiet()
        ' A later change on side 2 must still reach side 1 after the held file is released.
        File.WriteAllText(Path.Combine(dir2, "after.txt"), "two")
        WaitFor(Function() File.Exists(Path.Combine(dir1, "after.txt")))
    End Sub
End Class
