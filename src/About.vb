Public Class About
    ' ===============================
    ' log
    ' ===============================
    '0.0.1.001 (2010-10-24)
    '- Initial releases.

    Public Sub New()
        ' The Like pattern matches only paths ending in Debug, so errors stop a Debug run but are
        ' skipped in any other run.
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        LoadLangText()
    End Sub

    ' ===============================
    ' Methods
    ' ===============================

    Private Sub LoadLicense()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' An empty licenseType counts as a trial, and any non-empty value shows the user name
        ' saved in settings.
        If Declarer.licenseType.Length > 0 Then
            lLicensed.Text = GetWord("licensed_to")
            lCUName.Text = My.Settings.user
            lCUName.ForeColor = Color.FromArgb(0, 174, 29)
            lLicenseType.ForeColor = Color.FromArgb(0, 174, 29)
        Else
            lLicensed.Text = GetWord("trial_version")
            lCUName.Text = GetWord("limit")
            lCUName.ForeColor = Color.FromArgb(243, 82, 37)
            lLicenseType.ForeColor = Color.FromArgb(243, 82, 37)
        End If

        ' This runs after both branches, so DisplayLicense gets the form with its labels already
        ' set.
        DisplayLicense(Me)
    End Sub

    Private Sub Pictures_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbProdLogo.Click, pbCompLogo.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        If CType(sender, Control).Name = "pbCompLogo" Then
            ' The URL is wrapped in quotes so explorer receives it as a single argument.
            Shell("explorer ""http://www.maker-site.example/""", AppWinStyle.NormalFocus)
        Else
            Shell("explorer """ & HOMEPAGE & """", AppWinStyle.NormalFocus)
        End If
    End Sub

    ' ===============================
    ' Form's Events
    ' ===============================

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        LoadLicense()
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Translated words are joined straight onto the constants with no added spaces, so the
        ' translations must carry their own separators.
        Me.Text = GetWord("about") & EFN
        lVer.Text = GetWord("version") & MAIN_VER & " (" & GetWord("build") & BUILD_VER & ")"

        lCopyright.Text = GetWord("copyright") & COPYRIGHT & " Northwind Labs. " & GetWord("rights")

        tt.SetToolTip(pbProdLogo, GetWord("prod_home"))
        tt.SetToolTip(pbCompLogo, GetWord("comp_home"))

        ' Right-aligns the company logo inside p with a 3 px margin: if p is 400 px wide and the
        ' logo is 100 px, Left is 297.
        pbCompLogo.Left = p.Width - pbCompLogo.Width - 3
    End Sub

End Class
