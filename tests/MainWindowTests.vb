Imports RACPro

Public Class MainWindowTests

    <Fact>
    Public Sub EachMenuItemOpensItsForm()
        OnUi(
            Sub()
                Dim main As frmMainMDI = RACPro.My.MyProject.Forms.frmMainMDI
                ' The main window is shown so that its menu items can be clicked.
                main.Show()
                Dim opened As New List(Of String)
                ' The current default proxy is kept so it can be restored once the loop is done.
                Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
                ' The update check goes to a closed port here, never to the maker's host.
                Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
                For Each item As ToolStripMenuItem In {main.OpenToolStripMenuItem, main.MergeToolStripMenuItem, main.DownloadToolStripMenuItem,
                                                       main.FirmwareUpdateToolStripMenuItem, main.CheckForUpdatesToolStripMenuItem, main.AboutToolStripMenuItem}
                    ' Each form is cancelled as soon as it opens; Answering collects the names of
                    ' what was shown.
                    opened.AddRange(Answering(Sub() item.PerformClick(), DialogResult.Cancel))
                Next
                Net.WebRequest.DefaultWebProxy = proxy
                ' Only entries that are form names are compared. Open and Merge both show frmOpen,
                ' so it appears twice.
                Assert.Equal({"frmOpen", "frmOpen", "frmDownload", "frmFirmwareUpdate", "frmCheckForUpdates", "frmAbout"}, opened.Where(Function(name) name.StartsWith("frm")))
            End Sub)
    End Sub

    <Fact>
    Public Sub RealTimeStudyIsOfferedOnlyWhenAllowed()
        OnUi(
            Sub()
                Dim main As frmMainMDI = RACPro.My.MyProject.Forms.frmMainMDI
                main.Show()
                progPrefs.allowRealTime = False
                ' The File menu is opened and closed around each check, as a user would do, with
                ' the preference changed in between.
                main.FileMenu.ShowDropDown()
                Assert.False(main.RealTimeStudyToolStripMenuItem.Available)
                main.FileMenu.HideDropDown()

                progPrefs.allowRealTime = True
                main.FileMenu.ShowDropDown()
                Assert.True(main.RealTimeStudyToolStripMenuItem.Available)
                main.RealTimeStudyToolStripMenuItem.PerformClick()
                main.FileMenu.HideDropDown()
                Dim study As frmStudy = main.MdiChildren.OfType(Of frmStudy).Last()
                ' The new window is a real-time study and shows its real-time controls.
                Assert.True(study.isRealTime)
                Assert.True(study.pnlRealTimeControls.Visible)
                study.Close()
                ' The preference is cleared again for later tests.
                progPrefs.allowRealTime = False
            End Sub)
    End Sub

    <Fact>
    Public Sub TheActiveStudysMenusMergeIntoTheMainMenu()
        OnUi(
            Sub()
                Dim main As frmMainMDI = RACPro.My.MyProject.Forms.frmMainMDI
                main.Show()
                Dim filePath As String = Path.Combine(TempFolder(), "menus.rac")
                WriteRac(filePath, {New SurveyEvent With {.Code = 1}})
                ' Opening the same file twice gives two separate study windows, so that one of
                ' them can be the active child.
                Dim first As frmStudy = clsIoRoutines.openFiles(filePath)(0)
                Dim second As frmStudy = clsIoRoutines.openFiles(filePath)(0)
                first.Activate()
                ' DoEvents lets the activation, and the menu merge that follows it, finish before
                ' the menus are checked.
                Application.DoEvents()

                ' While a study is active, its Save item replaces the main window's Save in the
                ' File menu, and its Format menu joins the top menu bar.
                Assert.Contains(first.SaveToolStripMenuItem1, main.FileMenu.DropDownItems.Cast(Of ToolStripItem))
                Assert.DoesNotContain(main.SaveToolStripMenuItem, main.FileMenu.DropDownItems.Cast(Of ToolStripItem))
                Assert.Contains(first.FormatToolStripMenuItem, main.MenuStrip.Items.Cast(Of ToolStripItem))
                first.Close()
                second.Close()
                ' Once both studies are closed and the events have run, the main window's own Save
                ' item is back.
                Application.DoEvents()
                Assert.Contains(main.SaveToolStripMenuItem, main.FileMenu.DropDownItems.Cast(Of ToolStripItem))
            End Sub)
    End Sub
End Class
