''' <summary>
''' Drives the forms as the program joins them: Main from its command line, InputPwd and About as
''' the dialogs Main opens.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Both fixture PDFs are built once for the whole class and shared by every test: the plain one
    ''' has three pages and no password, and the locked one has two pages and the password that the
    ''' InputPwd test types in.
    ''' </summary>
    Private Shared ReadOnly plain As String = MakePdf(3, "")
    Private Shared ReadOnly locked As String = MakePdf(2, "secret")
    ''' <summary>
    ''' This is the same RGB value AddFile paints on rows that need a password, so the tests can
    ''' compare colours directly.
    ''' </summary>
    Private Shared ReadOnly warning As Color = Color.FromArgb(243, 82, 37)

    ''' <summary>
    ''' Each file gets a new GUID name in the temp folder, so earlier runs or parallel runs never
    ''' overwrite it.
    ''' </summary>
    Private Shared Function MakePdf(ByVal pages As Integer, ByVal password As String) As String
        Dim doc As New PdfSharp.Pdf.PdfDocument()
        For i As Integer = 1 To pages
            doc.AddPage()
        Next
        ' The user password is set only when one is given, so the plain file opens with "". The
        ' locked file makes PdfReader.Open throw unless the right password is passed, and GetPages
        ' turns that into -1.
        If password <> "" Then doc.SecuritySettings.UserPassword = password
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".pdf")
        doc.Save(path)
        Return path
    End Function

    ''' <summary>
    ''' A new Main, shown as the program starts it with the plain and the protected PDF as arguments.
    ''' </summary>
    Private Shared Function OpenMain() As Main
        ' Reflection sets the application's non-public InternalCommandLine, so
        ' My.Application.CommandLineArgs in Main's Load event returns the plain and then the
        ' locked path. That order is why rows(0) is the plain file.
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .SetValue(Global.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)({plain, locked}))
        ' Clearing the My.Forms default instance makes the next read build a new Main. That gives
        ' every test fresh rows instead of rows added by earlier tests.
        Global.My.MyProject.Forms.Main = Nothing
        ' Show raises Load, which calls AddFile once for each of the two arguments.
        Global.My.MyProject.Forms.Main.Show()
        Return Global.My.MyProject.Forms.Main
    End Function

    ''' <summary>
    ''' Runs open, which shows a modal form, and hands that form to act once its loop runs.
    ''' </summary>
    Private Shared Sub WhileModal(ByVal open As Action, ByVal act As Action(Of Form))
        Dim failure As Exception = Nothing
        ' ShowDialog blocks until its form closes, but its message loop still delivers timer
        ' ticks. So the tick handler runs while the dialog is up, on the UI thread.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               ' The newest entry in OpenForms is taken to be the modal form that
                               ' open just showed.
                               Dim f As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               Try
                                   act(f)
                               Catch ex As Exception
                                   ' The exception is stored and the form is closed, so ShowDialog
                                   ' returns and the error is rethrown after the dialog ends
                                   ' instead of leaving it waiting.
                                   failure = ex
                                   f.Close()
                               End Try
                           End Sub
        t.Start()
        open()
        ' The tick stops the timer. If the timer is still enabled after open returns, the tick
        ' never ran, which means open showed no modal form.
        Dim opened As Boolean = Not t.Enabled
        t.Dispose()
        Assert.True(opened, "no modal form opened")
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>
    ''' This calls Control's protected method by name, such as "OnDoubleClick", so the control fires
    ''' its event the way a user action would.
    ''' </summary>
    Private Shared Sub Raise(ByVal ctrl As Control, ByVal handler As String)
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctrl, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Main_ListsEachFileWithPagesAndStatus()
        Dim rows As ListView.ListViewItemCollection = OpenMain().tlv.Items

        Assert.Equal(2, rows.Count)
        ' The plain row shows 3 pages, the English "Ready" text and the "ready" Tag on sub-item 3
        ' that marks the file as readable.
        Assert.Equal({IO.Path.GetFileName(plain), IO.Path.GetDirectoryName(plain), "3", "Ready", "ready"},
                     {rows(0).Text, rows(0).SubItems(1).Text, rows(0).SubItems(2).Text, rows(0).SubItems(4).Text, rows(0).SubItems(3).Tag})
        Assert.Equal(1, rows(0).ImageIndex)
        ' For the locked row, GetPages with "" returns -1, so the pages cell stays empty and
        ' sub-item 3 gets no Tag.
        Assert.Equal({locked, "", "Need Password"}, {rows(1).ToolTipText, rows(1).SubItems(2).Text, rows(1).SubItems(4).Text})
        Assert.Null(rows(1).SubItems(3).Tag)
        Assert.Equal(0, rows(1).ImageIndex)
        Assert.Equal({warning, warning}, {rows(1).SubItems(2).ForeColor, rows(1).SubItems(4).ForeColor})
        ' Since UseItemStyleForSubItems is False, only sub-items 2 and 4 take the warning colour,
        ' and sub-item 3 keeps the list's colour.
        Assert.Equal(rows(1).ListView.ForeColor, rows(1).SubItems(3).ForeColor)
    End Sub

    <Fact>
    Public Sub InputPwd_UnlocksTheRowOnlyWithTheRightPassword()
        Dim main As Main = OpenMain()
        Dim row As ListViewItem = main.tlv.Items(1)
        ' Selecting the row makes it SelectedItems(0), which is the row tlv_DoubleClick checks.
        ' Its Tag is not "ready", so the double-click opens InputPwd.
        row.Selected = True

        WhileModal(Sub() Raise(main.tlv, "OnDoubleClick"), Sub(f) CType(f, InputPwd).CancelButton.PerformClick())
        Assert.Equal("Need Password", row.SubItems(4).Text)

        ' A wrong password opens a second modal box from inside InputPwd. The nested WhileModal
        ' reads its caption and closes it, after which InputPwd must still be open with its text
        ' box cleared.
        WhileModal(Sub() Raise(main.tlv, "OnDoubleClick"),
                   Sub(f)
                       Dim pwd As InputPwd = CType(f, InputPwd)
                       Dim message As String = Nothing
                       pwd.tb.Text = "wrong"
                       WhileModal(Sub() pwd.bOK.PerformClick(),
                                  Sub(box)
                                      message = box.Text
                                      box.Close()
                                  End Sub)
                       Assert.Equal(EFN, message)
                       Assert.Equal("", pwd.tb.Text)
                       Assert.True(pwd.Visible)
                       Assert.Equal("Need Password", row.SubItems(4).Text)

                       pwd.tb.Text = "secret"
                       ' The right password makes InputPwd close itself, which ends the outer
                       ' modal loop.
                       pwd.bOK.PerformClick()
                   End Sub)
        ' Unlocking fills in the page count and status, sets the ready Tag and stores the password
        ' in the row's own Tag.
        Assert.Equal({"2", "Ready", "ready", "secret"}, {row.SubItems(2).Text, row.SubItems(4).Text, row.SubItems(3).Tag, row.Tag})
        Assert.Equal(1, row.ImageIndex)
        Assert.Equal(row.SubItems(3).ForeColor, row.SubItems(4).ForeColor)
    End Sub

    <Fact>
    Public Sub About_ShowsTheTrialStateInTheWarningColour()
        Dim main As Main = OpenMain()

        ' With licenseType left empty, DisplayLicense writes the unregistered wording.
        WhileModal(Sub() main.bAbout.PerformClick(),
                   Sub(f)
                       Dim about As About = CType(f, About)
                       Assert.Equal({"About PDF to DOC", "Version 8.0 (Build 035)", "Copyright © 2010-2016 Northwind Labs. All rights reserved."},
                                    {about.Text, about.lVer.Text, about.lCopyright.Text})
                       Assert.Equal({"This is a trial version.", "The trial version converts a limited number of pages.", "Unregistered Version"},
                                    {about.lLicensed.Text, about.lCUName.Text, about.lLicenseType.Text})
                       Assert.Equal({warning, warning}, {about.lCUName.ForeColor, about.lLicenseType.ForeColor})
                       Assert.Equal({"Visits PDF to DOC's homepage.", "Visits Northwind Labs' website."},
                                    {about.tt.GetToolTip(about.pbProdLogo), about.tt.GetToolTip(about.pbCompLogo)})
                       about.CancelButton.PerformClick()
                   End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsTheLicenceWhenOneIsSet()
        Dim main As Main = OpenMain()
        ' licenseType and the user setting are shared state that About reads. The Finally block
        ' restores them so later tests see the trial state again.
        licenseType = "Business License"
        Global.My.MySettings.Default.user = "Ann Lee"
        Try
            WhileModal(Sub() main.bAbout.PerformClick(),
                       Sub(f)
                           Dim about As About = CType(f, About)
                           Assert.Equal({"This product is licensed to", "Ann Lee", "Business License"},
                                        {about.lLicensed.Text, about.lCUName.Text, about.lLicenseType.Text})
                           Assert.Equal(Color.FromArgb(0, 174, 29), about.lLicenseType.ForeColor)
                           about.CancelButton.PerformClick()
                       End Sub)
        Finally
            licenseType = String.Empty
            Global.My.MySettings.Default.user = ""
        End Try
    End Sub

    <Fact>
    Public Sub About_LogosOpenTheirOwnAddressesThroughExplorer()
        ' An explorer of the test's own, first on PATH, writes each address it is given to a file.
        Dim dir As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim opened As String = IO.Path.Combine(dir, "opened")
        ' The script appends its first argument on each call, so the two logo clicks should leave
        ' two lines. The shebang line and chmod mean this needs a Unix-like host.
        IO.File.WriteAllText(IO.Path.Combine(dir, "explorer"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & opened & """" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(dir, "explorer")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", dir & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Dim main As Main = OpenMain()

        WhileModal(Sub() main.bAbout.PerformClick(),
                   Sub(f)
                       Dim about As About = CType(f, About)
                       Raise(about.pbProdLogo, "OnClick")
                       Raise(about.pbCompLogo, "OnClick")
                       about.CancelButton.PerformClick()
                   End Sub)
        ' Launched processes run asynchronously, so the test polls for up to ten seconds for both
        ' lines to appear.
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until (IO.File.Exists(opened) AndAlso IO.File.ReadAllLines(opened).Length = 2) OrElse Now > deadline
            Threading.Thread.Sleep(100)
        Loop
        Dim lines() As String = IO.File.ReadAllLines(opened)
        ' Sorting removes any dependence on which process wrote its line first.
        Array.Sort(lines)
        Assert.Equal({"http://www.maker-site.example/", HOMEPAGE}, lines)
    End Sub

    <Fact>
    Public Sub GetPages_CountsPagesOrGivesMinusOne()
        ' The right password gives the page count. A wrong or empty password on the locked file,
        ' or a missing path, throws inside GetPages and returns -1.
        Assert.Equal({3, 2, -1, -1, -1},
                     {GetPages(plain, ""), GetPages(locked, "secret"), GetPages(locked, "wrong"), GetPages(locked, ""), GetPages(plain & ".missing", "")})
    End Sub

End Class
