''' <summary>
''' The MDI parent: every study window opens inside it, and its menus open what nothing else opens.
''' A study window's MenuStrip1 merges into its menu.
''' </summary>
Public Class frmMainMDI

    ''' <summary>
    ''' The number of study windows open; each study puts it in its title.
    ''' </summary>
    Public m_ChildFormNumber As Integer

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click
        Dim openForm As New frmOpen()
        openForm.ShowDialog(Me)
    End Sub

    Private Sub MergeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MergeToolStripMenuItem.Click
        Dim mergeForm As New frmOpen(True)
        mergeForm.ShowDialog(Me)
    End Sub

    Private Sub DownloadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DownloadToolStripMenuItem.Click
        frmDownload.ShowDialog(Me)
    End Sub

    Private Sub RealTimeStudyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RealTimeStudyToolStripMenuItem.Click
        Dim realTimeStudy As New frmStudy With {.isRealTime = True, .MdiParent = Me}
        realTimeStudy.Show()
    End Sub

    Private Sub FirmwareUpdateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FirmwareUpdateToolStripMenuItem.Click
        frmFirmwareUpdate.ShowDialog(Me)
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        frmCheckForUpdates.ShowDialog(Me)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog(Me)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The real-time item is offered only when the preferences allow it, and the recent files are
    ''' listed as they stand when the menu opens.
    ''' </summary>
    Private Sub FileMenu_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles FileMenu.DropDownOpening
        RealTimeStudyToolStripMenuItem.Visible = progPrefs.allowRealTime
        RecentFilesToolStripMenuItem.DropDownItems.Clear()
        For Each recentFile As String In recentFiles
            If recentFile <> "" Then
                RecentFilesToolStripMenuItem.DropDownItems.Add(recentFile, Nothing, AddressOf RecentFile_Click)
            End If
        Next
        RecentFilesToolStripMenuItem.Enabled = RecentFilesToolStripMenuItem.DropDownItems.Count > 0
    End Sub

    Private Sub RecentFile_Click(ByVal sender As Object, ByVal e As EventArgs)
        clsIoRoutines.openFiles(CType(sender, ToolStripItem).Text)
    End Sub

    Private placeholders As New List(Of Tuple(Of ToolStripMenuItem, ToolStripItem, Integer))

    ''' <summary>
    ''' The active study's MenuStrip1 merges in: its File and View items replace the
    ''' disabled ones here of the same text. Mono's own re-merge loses a replaced item, so every
    ''' activation, and every study closed, puts the disabled items back and merges again.
    ''' </summary>
    Private Sub frmMainMDI_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MdiChildActivate
        BeginInvoke(New MethodInvoker(AddressOf mergeActiveStudy))
    End Sub

    Private Sub mergeActiveStudy()
        Try
            ToolStripManager.RevertMerge(MenuStrip)
        Catch ex As ArgumentNullException
            ' Mono throws where nothing is merged.
        End Try
        For Each placeholder In placeholders
            If Not placeholder.Item1.DropDownItems.Cast(Of ToolStripItem).Any(Function(item) item.Text = placeholder.Item2.Text) Then
                placeholder.Item1.DropDownItems.Insert(Math.Min(placeholder.Item3, placeholder.Item1.DropDownItems.Count), placeholder.Item2)
            End If
        Next
        Dim study As frmStudy = TryCast(ActiveMdiChild, frmStudy)
        If study IsNot Nothing Then ToolStripManager.Merge(study.MenuStrip1, MenuStrip)
    End Sub

    ''' <summary>
    ''' The MDI client covers the window, so files dropped on it reach the same handlers, and it
    ''' tells when a study closes.
    ''' </summary>
    Private Sub frmMainMDI_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For Each menu As ToolStripMenuItem In {FileMenu, ViewMenu}
            For Each item As ToolStripItem In menu.DropDownItems
                If Not item.Enabled Then placeholders.Add(Tuple.Create(menu, item, menu.DropDownItems.IndexOf(item)))
            Next
        Next
        For Each client As MdiClient In Controls.OfType(Of MdiClient)()
            client.AllowDrop = True
            AddHandler client.DragEnter, AddressOf frmMainMDI_DragEnter
            AddHandler client.DragDrop, AddressOf frmMainMDI_DragDrop
            AddHandler client.ControlRemoved, AddressOf frmMainMDI_MdiChildActivate
        Next
    End Sub

    Private Sub frmMainMDI_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragEnter
        openWithDragEnter(e)
    End Sub

    Private Sub frmMainMDI_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragDrop
        openWithDragDrop(e)
    End Sub

End Class
