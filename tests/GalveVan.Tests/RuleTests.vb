' The rules that the jobs rest on: output paths, the "_P" prompt, the estimate, the row errors,
' the licence URL of generated profiles and the messages when no right is set.
<Collection("Program")> _
Public Class RuleTests
    ''' <summary>
    ''' Finished is the message after a batch with no failed row.
    ''' </summary>
    Private Const Finished As String = "Encrypted finished! Please check Status for details."
    ''' <summary>
    ''' Prompt is asked in the plain mode and GeneratePrompt in the generate-profile mode when a
    ''' listed file looks already protected.
    ''' </summary>
    Private Const Prompt As String = "You may want encrypt files are alreadly protected. This may cause error. Do you want continue?"
    Private Const GeneratePrompt As String = "Maybe you are encrypting the files already protected by Calvefen DRM, it will cause error, will you go on? "

    <Fact()> _
    Public Sub OutputPathTakesPBeforeTheLastDotAndNoSeparatorAfterARoot()
        Dim main As Form1 = LogIn("demo", "demo123")
        Dim folder As String = NewFolder()
        AddFiles(main, Media(folder, "a.b.wmv"))
        ' The root "/" already ends in a separator, so the file name is appended without a second
        ' one.
        main.FolderBrowser.SelectedPath = "/"
        Using answers As New Dialogs(Dialogs.Press(DialogResult.OK))
            main.ComboOutput.SelectedIndex = 1
        End Using
        AddFiles(main, Media(folder, "c.wmv"))
        main.Chk_P.Checked = False
        AddFiles(main, Media(folder, "d.wmv"))
        ' For a.b.wmv the suffix goes before the last dot only; the other rows follow the new
        ' folder, and the last one has no "_P" once the box is unticked.
        Assert.Equal({Path.Combine(folder, "a.b_P.wmv"), "/c_P.wmv", "/d.wmv"}, {Row(main, 0)(3), Row(main, 1)(3), Row(main, 2)(3)})
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub ALastRowWithPAsksFirstAndYesIsRemembered()
        Dim main As Form1 = LogIn("demo", "demo123")
        Dim folder As String = NewFolder()
        Dim marked As String = Media(folder, "x_P.wmv")
        AddFiles(main, Media(folder, "y.wmv"), marked)
        ' Only the last row carries "_P"; answering No stops the batch before any file is written.
        Assert.Equal({Prompt}, Encrypt(main, DialogResult.No))
        Assert.Equal({"not protected", "not protected"}, Statuses(main))
        Assert.Equal({Prompt, Finished}, Encrypt(main, DialogResult.Yes, DialogResult.OK))
        Assert.Equal({"Successful!", "Successful!"}, Statuses(main))
        ' The Yes answer holds for this form, so the same list encrypts again without asking.
        Assert.Equal({Finished}, Encrypt(main))
        main.Hide()

        main = LogIn("demo", "demo123")
        SetRightsTo(main, "Burn to CD")
        AddFiles(main, marked)
        ' A new login in generate mode asks with the other prompt.
        Assert.Equal({GeneratePrompt}, Encrypt(main, DialogResult.No))
        Assert.Equal({"not protected"}, Statuses(main))
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub EstimateCountsThreeThousandthsOfAMinuteAMegabyte()
        Dim folder As String = NewFolder()
        ' 700,000,000 bytes at 0.003 minutes a megabyte comes to about 2 minutes, shown as 2
        ' whether a megabyte is taken as 10^6 or 2^20 bytes.
        Dim big As String = Media(folder, "big.wmv", 700000000, False)
        Dim titles As New List(Of String)
        Dim main As Form1 = LogIn("demo", "demo123")
        ' The handler is attached before adding so that every title set by the encrypt is caught;
        ' titles not starting with "Encrypt" are filtered out below.
        AddHandler main.TextChanged, Sub() titles.Add(main.Text)
        AddFiles(main, big)
        Encrypt(main)
        main.Hide()

        main = LogIn("demo", "demo123")
        AddHandler main.TextChanged, Sub() titles.Add(main.Text)
        SetRightsTo(main, "Burn to CD")
        AddFiles(main, Media(folder, "small.wmv"))
        Encrypt(main)
        AddFiles(main, big)
        Encrypt(main)
        ' Each mode words its estimate differently, and the generate mode puts the small file
        ' under one minute.
        Assert.Equal({"Encrypt will spend about 2 minutes. Please wait...", "Encrypting will be finished within 1 minute, please wait", "Encrypting will spend 2minutes, please wait..."}, _
                     titles.Where(Function(title) title.StartsWith("Encrypt")))
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub ProtectedAndDamagedFilesFailTheirRowsAndTheBatchGoesOn()
        Dim folder As String = NewFolder()
        Dim main As Form1 = LogIn("demo", "demo123")
        AddFiles(main, Media(folder, "a.wmv"))
        Encrypt(main)
        main.Hide()
        ' There are three rows: an output of the first run, which is already protected, a damaged
        ' file, and a plain file.
        Dim files() As String = {Path.Combine(folder, "a_P.wmv"), Media(folder, "bad.wmv", 1000, False), Media(folder, "good.wmv")}
        For Each damaged As String In {"Video Fixer", "Video Fix"}
            main = LogIn("demo", "demo123")
            If damaged = "Video Fix" Then SetRightsTo(main, "Burn to CD")
            AddFiles(main, files)
            ' The first row's "_P" asks first.
            Assert.Equal({If(damaged = "Video Fix", GeneratePrompt, Prompt), "Encrypted finished, but error occurred. Please check Status for details."}, Encrypt(main, DialogResult.Yes, DialogResult.OK))
            ' Each row gets its own status and the good file still succeeds; the repair tool named
            ' in the damaged row's message differs by mode.
            Assert.Equal({"Failed. Error: This file has encrypted already.", "Failed. Error: This file is damaged. Please repair the file first.You can try to use " & damaged & " to repair the file.", "Successful!"}, Statuses(main))
            Assert.Equal("Encrypt finished! but error occurred.", main.StatusBarPanel1.Text)
            main.Hide()
        Next
    End Sub

    <Fact()> _
    Public Sub GeneratedProfilesTakeTheCustomUrlOrTheCheckedRowsUrl()
        ' The custom account's generated profile takes a licence address of its own, with the
        ' profile ID as drmid.
        Dim main As Form1 = LogIn("custom", "custom123")
        SetRightsTo(main, "Expire after 30 days")
        Dim name As String = "clip" & Guid.NewGuid().ToString("N")
        Dim clip As String = Media(NewFolder(), name & ".wmv")
        AddFiles(main, clip)
        Assert.Equal({Finished}, Encrypt(main))
        Dim seedID As String = ProfileID("2", name)
        Assert.Equal("http://licence.example/GetLicense.aspx?drmid=" & seedID, ReadProtected(Row(main, 0)(3), Server.GetSeedDetails(seedID, "2"), clip).Element("LAINFO").Value)
        main.Hide()

        main = LogIn("demo", "demo123")
        SetRightsTo(main, "Burn to CD")
        name = "clip" & Guid.NewGuid().ToString("N")
        clip = Media(NewFolder(), name & ".wmv")
        AddFiles(main, clip)
        ' A checked row makes the generated profile use another address, with the profile ID as s.
        main.ListView1.Items(0).Checked = True
        Assert.Equal({Finished}, Encrypt(main))
        seedID = ProfileID("1", name)
        Assert.Equal("http://localhost/Xvast/GetLicense.aspx?s=" & seedID, ReadProtected(Row(main, 0)(3), Server.GetSeedDetails(seedID, "1"), clip).Element("LAINFO").Value)
        main.Hide()
    End Sub

    <Fact()> _
    Public Sub AutoGenerateWithoutRightsEncryptsNothing()
        Dim main As Form1 = LogIn("demo", "demo123")
        AddFiles(main, Media(NewFolder(), "a.wmv"))
        main.CheckGenerateDRM.Checked = True
        ' Clearing the shared rights list gives the first message; an empty list from SetRightsTo
        ' gives the second, and neither lets a file be written.
        SetRights.PublicChkRights = Nothing
        Assert.Equal({"Please click Set Rights button, and set rights for generate new License Profile."}, Encrypt(main))
        SetRightsTo(main)
        Assert.Equal({"Please click Set Rights button, and set at least one rights for generate new License Profile."}, Encrypt(main))
        Assert.Equal({"not protected"}, Statuses(main))
        Assert.False(File.Exists(Row(main, 0)(3)))
        main.Hide()
    End Sub
End Class
