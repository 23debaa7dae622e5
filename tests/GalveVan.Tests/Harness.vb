Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text

' Every test runs in this one collection, one at a time, beside one DRM service stand-in.
<CollectionDefinition("Program")> _
Public Class ProgramCollection
    Implements ICollectionFixture(Of Service)
End Class

' The DRM service stand-in (stubs/MediaDRMService), started on the port of the program's setting.
Public Class Service
    Implements IDisposable
    Private Host As Process

    Public Sub New()
        Start()
    End Sub

    ' Starts the stand-in with the data it ships with.
    Public Sub Start()
        Dim command As New ProcessStartInfo("mono", Path.Combine(Root, "stubs", "MediaDRMService", "bin", "MediaDRMService.exe") & " " & New Uri(New DRM.MediaDRMService().Url).Port)
        command.UseShellExecute = False
        command.RedirectStandardOutput = True
        Host = Process.Start(command)
        If Host.StandardOutput.ReadLine() Is Nothing Then Throw New InvalidOperationException("The stand-in did not start: is its port taken?")
    End Sub

    ' Stops the stand-in, so that the service can't be reached.
    Public Sub [Stop]()
        Host.Kill()
        Host.WaitForExit()
    End Sub

    Public Shared ReadOnly Property Root() As String
        Get
            Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until Directory.Exists(Path.Combine(folder, "stubs"))
                folder = Path.GetDirectoryName(folder.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            Return folder
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Host.Kill()
    End Sub
End Class

' Answers, in order, the modal dialogs and message boxes that a step opens, from a timer on the
' test's thread; a dialog with no answer left is cancelled and counted in Unanswered.
Public Class Dialogs
    Implements IDisposable
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private WithEvents Poll As New Timer
    ' The dialog being answered, until it hides.
    Private Current As Form
    Public ReadOnly Messages As New List(Of String)
    Public Unanswered As Integer

    ' Every answer was used and no dialog went unanswered.
    Public ReadOnly Property Done() As Boolean
        Get
            Return Answers.Count = 0 AndAlso Unanswered = 0
        End Get
    End Property

    Public Sub New(ByVal ParamArray answers() As Action(Of Form))
        For Each answer As Action(Of Form) In answers
            Me.Answers.Enqueue(answer)
        Next
        Poll.Interval = 50
        Poll.Start()
    End Sub

    Public Shared Function Press(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(dialog As Form) dialog.DialogResult = result
    End Function

    ' Types the files' names into the open file dialog and presses its Open button.
    Public Shared Function Pick(ByVal box As FileDialog, ByVal ParamArray files() As String) As Action(Of Form)
        Return Sub(dialog As Form)
                   Dim names As New List(Of String)
                   For Each file As String In files
                       names.Add("""" & file & """")
                   Next
                   Field(Of ComboBox)(box, "fileNameComboBox").Text = String.Join(" ", names)
                   Field(Of Button)(box, "openSaveButton").PerformClick()
               End Sub
    End Function

    Private Shared Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return CType(GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner), T)
    End Function

    Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Poll.Tick
        If Current IsNot Nothing Then Exit Sub
        For Each open As Form In Application.OpenForms
            If open.Modal AndAlso open.Visible Then
                Current = open
                AddHandler open.VisibleChanged, Sub() Current = Nothing
                Dim text As FieldInfo = open.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(open)))
                If Answers.Count = 0 Then
                    Unanswered += 1
                    open.DialogResult = DialogResult.Cancel
                Else
                    Answers.Dequeue()(open)
                End If
                Exit Sub
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Poll.Dispose()
    End Sub
End Class

Public Module Program
    Public ReadOnly Server As New DRM.MediaDRMService

    ' Logs in through frmLogin as the program does and returns the Form1 it opens.
    Public Function LogIn(ByVal user As String, ByVal password As String) As Form1
        Dim start As New frmLogin
        start.Show()
        start.txtUserName.Text = user
        start.txtPassword.Text = password
        start.btnLogin.PerformClick()
        Return CType(Form1.cbxCourse.FindForm(), Form1)
    End Function

    Public Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
    End Function

    ' Writes a media file of that size: an ASF file unless asf is False.
    Public Function Media(ByVal folder As String, ByVal name As String, Optional ByVal size As Long = 1000, Optional ByVal asf As Boolean = True) As String
        Dim file As String = Path.Combine(folder, name)
        Using stream As FileStream = IO.File.Create(file)
            If asf Then stream.Write(New Guid("75B22630-668E-11CF-A6D9-00AA0062CE6C").ToByteArray(), 0, 16)
            stream.WriteByte(7)
            stream.SetLength(size)
        End Using
        Return file
    End Function

    ' Adds the files through the Browse button and its file dialog.
    Public Sub AddFiles(ByVal main As Form1, ByVal ParamArray files() As String)
        Using answers As New Dialogs(Dialogs.Pick(main.OpenFileDialog1, files))
            main.btnBrowse.PerformClick()
        End Using
    End Sub

    Public Function Row(ByVal main As Form1, ByVal index As Integer) As String()
        Return main.ListView1.Items(index).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(cell) cell.Text).ToArray()
    End Function

    Public Function Statuses(ByVal main As Form1) As String()
        Return main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(item) item.SubItems(4).Text).ToArray()
    End Function

    ' Clicks Encrypt and answers each message box with the answers given, OK by default.
    Public Function Encrypt(ByVal main As Form1, ByVal ParamArray answers() As DialogResult) As List(Of String)
        If answers.Length = 0 Then answers = {DialogResult.OK}
        Using boxes As New Dialogs(answers.Select(Function(answer) Dialogs.Press(answer)).ToArray())
            main.btnPackage.PerformClick()
            Assert.True(boxes.Done)
            Return boxes.Messages
        End Using
    End Function

    ' Ticks Auto Generate DRM Profile and saves these rights in Set Rights, as a fresh program would.
    Public Sub SetRightsTo(ByVal main As Form1, ByVal ParamArray rights() As String)
        main.CheckGenerateDRM.Checked = True
        SetRights.PublicChkRights = Nothing
        Using answers As New Dialogs(Sub(dialog As Form)
                                         Dim box As CheckedListBox = CType(dialog, SetRights).ChkRights
                                         For i As Integer = 0 To box.Items.Count - 1
                                             box.SetItemChecked(i, rights.Contains(box.GetItemText(box.Items(i))))
                                         Next
                                         CType(dialog, SetRights).Button1.PerformClick()
                                     End Sub)
            main.btnSetRights.PerformClick()
        End Using
    End Sub

    Public Function Texts(ByVal table As DataTable, ByVal column As String) As String()
        Return table.Rows.Cast(Of DataRow)().Select(Function(row) CStr(row(column))).ToArray()
    End Function

    ' The texts that a list box or combo box shows for these of its items.
    Public Function ItemTexts(ByVal box As ListControl, ByVal items As IEnumerable) As String()
        Return items.Cast(Of Object)().Select(Function(item) box.GetItemText(item)).ToArray()
    End Function

    ' The ID of the administrator's file DRM profile with that name.
    Public Function ProfileID(ByVal admin As String, ByVal name As String) As String
        Return Server.GetCourseListFileDRM(admin).b.Rows.Cast(Of DataRow)().Single(Function(row) row("SeedName") = name)("SeedID")
    End Function

    ' Reads a protected file: checks that the profile's content key turns it back into the original
    ' and that the profile's key signed its header, and returns the header's DATA.
    Public Function ReadProtected(ByVal file As String, ByVal profile As DRM.SeedDetails, ByVal original As String) As XElement
        Using reader As New BinaryReader(IO.File.OpenRead(file)), aes As New RijndaelManaged, sha As New SHA256Managed, rsa As New RSACryptoServiceProvider
            Assert.Equal(New Guid("75B22630-668E-11CF-A6D9-00AA0062CE6C"), New Guid(reader.ReadBytes(16)))
            reader.ReadBytes(16)
            Dim header As String = reader.ReadString()
            Dim keys As New WMRMOBJSLib.WMRMKeys
            keys.Seed = profile.Seed
            keys.KeyID = profile.KeyID
            aes.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(keys.GenerateKey()))
            aes.IV = reader.ReadBytes(16)
            Using plain As New CryptoStream(reader.BaseStream, aes.CreateDecryptor(), CryptoStreamMode.Read), copy As New MemoryStream
                plain.CopyTo(copy)
                Assert.Equal(IO.File.ReadAllBytes(original), copy.ToArray())
            End Using
            Dim data As String = header.Substring(header.IndexOf("<DATA>"), header.IndexOf("</DATA>") + 7 - header.IndexOf("<DATA>"))
            rsa.ImportCspBlob(Convert.FromBase64String(profile.PublicKey))
            Assert.True(rsa.VerifyData(Encoding.UTF8.GetBytes(data), New SHA1CryptoServiceProvider, Convert.FromBase64String(XElement.Parse(header).Element("SIGNATURE").Element("VALUE").Value)))
            Return XElement.Parse(data)
        End Using
    End Function
End Module
