Public Class Main

    Public Sub New()
        ' The program starts here: every form's texts come from the language file loaded now.
        startPath = Application.StartupPath
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' The program's own folder: under a test host, StartupPath is the host's.
        xd.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Lang", EN & ".xml"))
        xeL = xd.DocumentElement
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        LoadLangText()
    End Sub

    ' ===============================
    ' Methods
    ' ===============================

    ''' <summary>
    ''' Adds a row for the file: name, folder, pages, size and status; sub-item 3's Tag holds "ready"
    ''' once the file can be read.
    ''' </summary>
    Private Sub AddFile(ByVal path As String)
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim lvi As ListViewItem = tlv.Items.Add(IO.Path.GetFileName(path))
        lvi.ToolTipText = path
        lvi.UseItemStyleForSubItems = False
        lvi.SubItems.Add(IO.Path.GetDirectoryName(path))
        lvi.SubItems.Add("")
        lvi.SubItems.Add(Format(FileLen(path) / 1024, "#,##0.0") & " KB")
        lvi.SubItems.Add("")

        Dim pages As Integer = GetPages(path, "")
        ' A result of -1 means the file needs a password.
        If pages <> -1 Then
            lvi.SubItems(2).Text = pages.ToString
            lvi.ImageIndex = 1
            lvi.SubItems(4).Text = GetWord("ready")
            lvi.SubItems(3).Tag = "ready"
        Else
            lvi.ImageIndex = 0
            lvi.SubItems(4).Text = GetWord("need_pass")
            lvi.SubItems(2).ForeColor = Color.FromArgb(243, 82, 37)
            lvi.SubItems(4).ForeColor = Color.FromArgb(243, 82, 37)
        End If
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Me.Text = EFN
        chName.Text = GetWord("file_name")
        chFolder.Text = GetWord("folder")
        chPages.Text = GetWord("pages")
        chSize.Text = GetWord("size")
        chStatus.Text = GetWord("status")
        bAbout.Text = GetWord("about") & EFN
    End Sub

    ' ===============================
    ' Form's Events
    ' ===============================

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        For Each path As String In My.Application.CommandLineArgs
            AddFile(IO.Path.GetFullPath(path))
        Next
    End Sub

    Private Sub tlv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlv.DoubleClick
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' InputPwd unlocks the first selected row.
        If tlv.SelectedItems(0).SubItems(3).Tag <> "ready" Then InputPwd.ShowDialog(Me)
    End Sub

    Private Sub bAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAbout.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        About.ShowDialog(Me)
    End Sub

End Class
