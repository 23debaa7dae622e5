Imports System.Reflection

' One test a job of Form1 and its dialogs, through the forms as the program joins them.
<Collection("Program")> _
Public Class JobTests
    ''' <summary>
    ''' The service the program's forms talk to, shared by every test class in the "Program"
    ''' collection; the encrypt test stops it and must start it again before it returns.
    ''' </summary>
    Private ReadOnly Host As Service

    Public Sub New(ByVal host As Service)
        Me.Host = host
    End Sub

    <Fact()> _
    Public Sub AddFilesListsEachFileWithItsOutput()
        Dim main As Form1 = LogIn("demo", "demo123")
        Dim folder As String = NewFolder()
        Dim clip As String = Media(folder, "a.wmv", 12345)
        Dim song As String = Media(folder, "b.wma")
        ' Five answers for the dialogs the four clicks open, in turn: the browse dialog picks both
        ' files, the open menu picks the second again, which is already listed and raises the one
        ' message answered by OK, and the last two open dialogs are cancelled and add nothing.
        Using answers As New Dialogs(Dialogs.Pick(main.OpenFileDialog1, clip, song), Dialogs.Pick(main.OpenFileDialog1, song), Dialogs.Press(DialogResult.OK), _
                                     Dialogs.Press(DialogResult.Cancel), Dialogs.Press(DialogResult.Cancel))
            main.btnBrowse.PerformClick()
            main.MenuOpen.PerformClick()
            main.Mopen.PerformClick()
            main.MenuAddFile.PerformClick()
            Assert.True(answers.Done)
            Assert.Equal({"The selected files already in List"}, answers.Messages)
        End Using
        ' Each row holds name, size, input path, output path and status. A file of 12345 bytes
        ' shows as 0.012 M, because sizes are rounded to three decimals. With the default
        ' same-folder output and "_P" ticked, the output sits beside the input with "_P" before
        ' the extension.
        Assert.Equal({"a.wmv", "0.012 M", clip, Path.Combine(folder, "a_P.wmv"), "not protected"}, Row(main, 0))
        Assert.Equal({"b.wma", "0.001 M", song, Path.Combine(folder, "b_P.wma"), "not protected"}, Row(main, 1))
        Assert.Equal(2, main.ListView1.Items.Count)
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub NewOutputFolderIsUsedForLaterRows()
        Dim main As Form1 = LogIn("demo", "demo123")
        Dim folder As String = NewFolder()
        Dim output As String = NewFolder()
        ' The browser's path is set before the combo changes, because choosing entry 1 opens the
        ' folder dialog (answered OK here) and its path becomes the selected entry.
        main.FolderBrowser.SelectedPath = output
        Using answers As New Dialogs(Dialogs.Press(DialogResult.OK))
            main.ComboOutput.SelectedIndex = 1
        End Using
        Assert.Equal(output, main.ComboOutput.SelectedItem)
        AddFiles(main, Media(folder, "a.wmv"))
        ' Unticking "_P" changes only rows added afterwards, so the first row keeps "a_P" and the
        ' second gets the plain name.
        main.Chk_P.Checked = False
        AddFiles(main, Media(folder, "b.wmv"))
        ' The output folder and file name are joined with a backslash whatever the platform's
        ' separator.
        Assert.Equal(output & "\a_P.wmv", Row(main, 0)(3))
        Assert.Equal(output & "\b.wmv", Row(main, 1)(3))

        ' "_P" is ticked again before going back to entry 0, the same-directory output, so the
        ' rule below already holds when the mode changes.
        main.Chk_P.Checked = True
        main.ComboOutput.SelectedIndex = 0
        Using answers As New Dialogs(Dialogs.Press(DialogResult.OK))
            ' Without the suffix the output path would equal the input path, so unticking is
            ' refused with one message and the box ends ticked.
            main.Chk_P.Checked = False
            Assert.Equal({"Add _P to Filename must be enabled if select output use same directory."}, answers.Messages)
        End Using
        Assert.True(main.Chk_P.Checked)
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub DeleteRemovesTheSelectedRowsAndTheMenusFollowTheList()
        Dim main As Form1 = LogIn("demo", "demo123")
        Dim folder As String = NewFolder()
        ' PerformClick does not raise Popup, so the protected OnPopup methods are called by
        ' reflection to run the handlers that enable menu items from the list's state.
        Dim popup As MethodInfo = GetType(Menu).Assembly.GetType("System.Windows.Forms.MenuItem").GetMethod("OnPopup", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim contextPopup As MethodInfo = GetType(ContextMenu).GetMethod("OnPopup", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim menus() As MenuItem = {main.MenuDelete, main.MenuOpenOut, main.mDelete, main.mOpenOut}
        contextPopup.Invoke(main.ContextMenu1, {EventArgs.Empty})
        popup.Invoke(main.MenuEdit, {EventArgs.Empty})
        Assert.All(menus, Sub(item) Assert.False(item.Enabled))

        Dim names() As String = {Media(folder, "a.wmv"), Media(folder, "b.wmv"), Media(folder, "c.wmv")}
        AddFiles(main, names)
        contextPopup.Invoke(main.ContextMenu1, {EventArgs.Empty})
        Assert.All(menus, Sub(item) Assert.True(item.Enabled))
        ' The item is disabled by hand to show that the Edit menu's popup sets it again from the
        ' list and not from its last state.
        main.mDelete.Enabled = False
        popup.Invoke(main.MenuEdit, {EventArgs.Empty})
        Assert.True(main.mDelete.Enabled)

        ' Focusing and selecting a row copies its input path into txtInput.
        main.ListView1.Items(2).Focused = True
        main.ListView1.Items(2).Selected = True
        Assert.Equal(names(2), main.txtInput.Text)
        ' Rows 0 and 2 are now both selected, so the delete removes both and leaves b.wmv.
        main.ListView1.Items(0).Selected = True
        main.mDelete.PerformClick()
        Assert.Equal("b.wmv", main.ListView1.Items.Cast(Of ListViewItem)().Single().Text)
        ' After the delete the remaining row is index 0, and focusing it shows b's path, names(1).
        main.ListView1.Items(0).Focused = True
        main.ListView1.Items(0).Selected = True
        Assert.Equal(names(1), main.txtInput.Text)
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub EncryptWritesEachFileWithTheProfilesKeyAndSignedHeader()
        Dim main As Form1 = LogIn("demo", "demo123")
        Dim folder As String = NewFolder()
        Dim clip As String = Media(folder, "a.wmv", 5000)
        AddFiles(main, clip, Media(folder, "b.asf"))
        Dim titles As New List(Of String)
        ' Every title change is recorded, so the list shows the estimate set before the work and
        ' the title set back after it.
        AddHandler main.TextChanged, Sub() titles.Add(main.Text)
        Assert.Equal({"Encrypted finished! Please check Status for details."}, Encrypt(main))
        Assert.Equal({"Successful!", "Successful!"}, Statuses(main))
        Assert.Equal("Encrypt finished!", main.StatusBarPanel1.Text)
        Assert.Equal({"Encrypt will spend about 1 minute, Please wait...", "IxriNor Packager 2.0.3"}, titles)
        ' The progress bar advances one step per file and ends at 2 for two rows.
        Assert.Equal(2, main.pBar1.Value)
        ' Profile 1 of administrator "1" is the one in use. The written header must carry its key
        ' ID and a licence address built from the profile ID and the administrator's GUID.
        Dim profile As DRM.SeedDetails = Server.GetSeedDetails(1, "1")
        Dim data As XElement = ReadProtected(Path.Combine(folder, "a_P.wmv"), profile, clip)
        Assert.Equal(profile.KeyID, data.Element("KID").Value)
        Assert.Equal("http://www.drmservice.example/licensepreparing.aspx?sid=1&aid=" & Server.GetAdminGUID(1), data.Element("LAINFO").Value)
        Assert.True(File.Exists(Path.Combine(folder, "b_P.asf")))

        ' A file gone from the disk stops the batch with a message in either mode, and Encrypt can be clicked again.
        Dim gone As String = Media(folder, "c.wmv")
        AddFiles(main, gone)
        ' The file is listed first and deleted after, so the failure comes from the encrypt step
        ' and not from adding.
        File.Delete(gone)
        For Each message As String In {"We apologize this program meet unexpected error.", "Unexpected Error:"}
            ' SetRightsTo moves the form into the generate-profile mode for the second pass, where
            ' the error message begins differently.
            If message = "Unexpected Error:" Then SetRightsTo(main, "Burn to CD")
            Assert.StartsWith(message, Encrypt(main).Single())
            ' The button and the cursor are restored after the failure, so the batch can be run
            ' again.
            Assert.True(main.btnPackage.Enabled)
            Assert.Equal(Cursors.Default, main.Cursor)
        Next
        ' A service that can't be reached is reported in either mode too.
        Host.Stop()
        Try
            Assert.Equal({"Please connect to Internet!"}, Encrypt(main))
            ' The first call ran in the generate mode left by the loop; unticking the box checks
            ' the same message in the plain mode.
            main.CheckGenerateDRM.Checked = False
            Assert.Equal({"Please connect to Internet!"}, Encrypt(main))
        Finally
            Host.Start()
        End Try
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub AutoGenerateMakesAProfileForEachFileWithTheTickedRights()
        Dim main As Form1 = LogIn("demo", "demo123")
        SetRightsTo(main, "Play 10 times", "Burn to CD")
        Assert.True(main.btnSetRights.Enabled)
        Assert.False(main.cbxCourseList.Enabled)
        Dim ticked() As String = Nothing
        ' The handler runs when SetRights opens, reads the ticked rights from its list and closes
        ' it, so it captures the rights that SetRightsTo chose.
        Using answers As New Dialogs(Sub(dialog As Form)
                                         Dim box As CheckedListBox = CType(dialog, SetRights).ChkRights
                                         ticked = ItemTexts(box, box.CheckedItems)
                                         dialog.Close()
                                     End Sub)
            main.btnSetRights.PerformClick()
        End Using
        Assert.Equal({"Play 10 times", "Burn to CD"}, ticked)

        ' A unique name lets ProfileID find the profile generated for this file, which is named
        ' after the file without its extension.
        Dim name As String = "clip" & Guid.NewGuid().ToString("N")
        Dim clip As String = Media(NewFolder(), name & ".wmv")
        AddFiles(main, clip)
        Assert.Equal({"Encrypted finished! Please check Status for details."}, Encrypt(main))
        Assert.Equal({"Successful!"}, Statuses(main))
        Dim seedID As String = ProfileID("1", name)
        ' The new profile's rights on the service are the ones ticked in the dialog, in the same
        ' order.
        Assert.Equal(ticked, Texts(Server.GetSeedRights(1, seedID).GetSeedRights, "RightsInfo"))
        Dim data As XElement = ReadProtected(Row(main, 0)(3), Server.GetSeedDetails(seedID, "1"), clip)
        ' The header's licence address uses the new profile's ID rather than profile 1's.
        Assert.Equal("http://www.drmservice.example/licensepreparing.aspx?sid=" & seedID & "&aid=" & Server.GetAdminGUID(1), data.Element("LAINFO").Value)
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub ViewProfileShowsTheChosenProfile()
        Dim main As Form1 = LogIn("demo", "demo123")
        Dim shown As ViewProfile = Nothing
        ' The handler keeps the ViewProfile form before closing it, so its fields can be read
        ' after the modal call returns.
        Using answers As New Dialogs(Sub(dialog As Form)
                                         shown = CType(dialog, ViewProfile)
                                         dialog.Close()
                                     End Sub)
            main.BtnCourseOption.PerformClick()
        End Using
        Assert.Equal({"1", "Training Video", "2.2", Server.GetSeedDetails(1, "1").KeyID}, {shown.txtSeedID.Text, shown.txtSeedName.Text, shown.txtSecurity.Text, shown.txtKeyID.Text})
        Assert.Equal({"Play on PC, no limit", "Play 10 times"}, ItemTexts(shown.ListRights, shown.ListRights.Items))
        Assert.Equal(2, shown.ListRights.SelectedItems.Count)
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub NewProfileIsCreatedOnTheServiceAndListed()
        Dim main As Form1 = LogIn("demo", "demo123")
        Dim name As String = "profile" & Guid.NewGuid().ToString("N")
        Dim rights() As String = Nothing
        ' There are two handlers for the two openings. The first reads the three rights offered,
        ' names the profile, picks the third right and saves; the second closes without saving,
        ' which adds nothing to the list.
        Using answers As New Dialogs(Sub(dialog As Form)
                                         Dim options As CourseOption = CType(dialog, CourseOption)
                                         rights = ItemTexts(options.ComboBox1, options.ComboBox1.Items)
                                         options.txtSeedName.Text = name
                                         options.ComboBox1.SelectedIndex = 2
                                         options.btnSave.PerformClick()
                                     End Sub, Sub(dialog As Form) CType(dialog, CourseOption).btnClose.PerformClick())
            main.BtnCourseAdd.PerformClick()
            Dim count As Integer = main.cbxCourseList.Items.Count
            main.BtnCourseAdd.PerformClick()
            Assert.True(answers.Done)
            Assert.Equal(count, main.cbxCourseList.Items.Count)
        End Using
        Assert.Equal({"Play on PC, no limit", "Play 10 times", "Burn to CD"}, rights)
        Assert.Contains(name, ItemTexts(main.cbxCourseList, main.cbxCourseList.Items))
        Dim profile As DRM.SeedDetails = Server.GetSeedDetails(ProfileID("1", name), "1")
        ' Right index 2 in the combo is stored as right ID "3".
        Assert.Equal({"3", "2.2", "FileDRMNull"}, {profile.RightID, profile.Individualization, profile.SignedPubKey})
        ' The new profile gets its own seed and a private key rather than those of profile 1.
        Assert.NotEqual(Server.GetSeedDetails(1, "1").Seed, profile.Seed)
        Assert.NotEmpty(profile.PrivateKey)
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub AboutShowsTheAboutBoxUntilOK()
        Dim main As Form1 = LogIn("demo", "demo123")
        Dim about As Form = Nothing
        Using answers As New Dialogs(Sub(dialog As Form)
                                         about = dialog
                                         CType(dialog, aboutUs).Button1.PerformClick()
                                     End Sub)
            main.mAboutus.PerformClick()
        End Using
        Assert.IsType(Of aboutUs)(about)
        Assert.False(about.Visible)
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub WebPagesAndFoldersOpenInIExplore()
        Dim main As Form1 = LogIn("demo", "demo123")
        Dim browser As String = NewFolder()
        Dim log As String = Path.Combine(browser, "addresses")
        ' A shell script under the browser's executable name appends its first argument to a log.
        ' Put first on PATH, it takes the place of the browser the program starts, so each opened
        ' address can be read back.
        File.WriteAllText(Path.Combine(browser, "IExplore.exe"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & log & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(browser, "IExplore.exe")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", browser & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Dim folder As String = NewFolder()
        AddFiles(main, Media(folder, "a.wmv"))
        main.ListView1.Items(0).Focused = True
        Dim clickLink As Action(Of Form) = Sub(dialog As Form)
                                               Dim link As LinkLabel = CType(dialog.Controls("LinkMediaDRM"), LinkLabel)
                                               ' LinkLabel has no public click, so its protected
                                               ' OnLinkClicked is invoked with the first link, as a
                                               ' real click would do.
                                               GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                                               dialog.Close()
                                           End Sub
        ' These four clicks open three help pages and the focused row's output folder, in the
        ' order of the expected list.
        main.mHelp.PerformClick()
        main.mSuggestion.PerformClick()
        main.mMyControl.PerformClick()
        main.mOpenOut.PerformClick()
        Using answers As New Dialogs(clickLink, clickLink)
            main.BtnCourseOption.PerformClick()
            main.CheckGenerateDRM.Checked = True
            main.btnSetRights.PerformClick()
        End Using
        Dim expected() As String = {"http://www.drmservice.example/drm-help/help.aspx", "http://www.drmservice.example/drm-help/Suggest.aspx", _
            "http://www.drmservice.example/Account.aspx", folder, "http://www.portal.example/account.aspx", "http://www.portal.example/account.aspx"}
        ' The browser processes are not waited on, so the log is polled for up to about ten
        ' seconds (100 tries of 100 ms) until it has six lines; both lists are then sorted because
        ' the processes may finish in any order.
        For wait As Integer = 1 To 100
            If File.Exists(log) AndAlso File.ReadAllLines(log).Length = expected.Length Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(expected.OrderBy(Function(address) address), File.ReadAllLines(log).OrderBy(Function(address) address))
        main.Hide()
    End Sub

    <Theory(), InlineData("menu"), InlineData("close"), InlineData("login")> _
    Public Sub ExitAndClosingTheWindowEndTheProgram(ByVal way As String)
        ' The test executable is run as a separate process and given the way to end, so that
        ' ending the program does not end this test run.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GalveVan.Tests.exe") & """ " & way)
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        Using child As Process = Process.Start(start)
            Dim output As String = child.StandardOutput.ReadToEnd()
            Assert.True(child.WaitForExit(60000))
            Assert.Equal(0, child.ExitCode)
            ' The menu and close ways print the welcome title once; the login way prints nothing.
            Assert.Equal(If(way = "login", "", "IxriNor Packager 2.0.3 - Welcome demo" & Environment.NewLine), output)
        End Using
    End Sub
End Class
