''' <summary>
''' Checks two behaviours of the shared Form_Main's window: each tab's tools button opens Form_Tools
''' showing the version, and minimising hides the form behind the tray icon until the icon is
''' clicked.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub BothToolsButtonsShowTheToolsWindowWithTheVersion()
        For Each pick In {Tuple.Create(Main.TabPage1, Main.BtnShowTools1), Tuple.Create(Main.TabPage2, Main.BtnShowTools2)}
            Ui(Sub()
                   Main.TabControl1.SelectedTab = pick.Item1
                   pick.Item2.PerformClick()
               End Sub)
            ' Single needs exactly one open Form_Tools, so each pass closes its window before the
            ' next pass.
            Dim tools = Ui(Function() Application.OpenForms.OfType(Of Form_Tools)().Single())
            Assert.Equal(Global.SyncIt.My.MySettings.Default.syncitversion & " SB", Ui(Function() tools.LabelVersion.Text))
            Ui(AddressOf tools.Close)
        Next
    End Sub

    <Fact>
    Public Sub MinimisingHidesTheWindowInTheTrayAndAClickOnTheIconBringsItBack()
        Try
            Ui(Sub() Main.WindowState = FormWindowState.Minimized)
            Assert.True(WaitFor(Function() Ui(Function() Not Main.Visible)))
            Assert.True(Ui(Function() Main.NotifyIconSI.Visible))
            ' Under Mono, Visible reads False once the click has brought the window back, so the
            ' window state that brings it back is read, once X has reported it.
            Click(Main.NotifyIconSI)
            Assert.True(WaitFor(Function() Ui(Function() Main.WindowState = FormWindowState.Normal), 10))
            Assert.False(Ui(Function() Main.NotifyIconSI.Visible))
        Finally
            ' Restores a normal, shown window even when an assert fails, because later tests use
            ' the same form.
            Ui(Sub() Main.WindowState = FormWindowState.Normal)
            WaitFor(Function() Ui(Function() Main.WindowState = FormWindowState.Normal))
            Ui(Sub() Main.Show())
        End Try
    End Sub
End Class
