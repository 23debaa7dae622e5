' Stand-in for the Windows Media Rights Manager SDK's COM library (WMRMOBJSLib), which can't be
' had here. It has only the members GalveVan calls, and does their work with
' System.Security.Cryptography: RSA signing keys, random seeds and key IDs, a content key derived
' from a seed and a key ID, a signed header, and an AES-encrypted copy of an ASF file.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Security.Cryptography
Imports System.Text

Namespace WMRMOBJSLib

    Public Class WMRMKeys
        Public Seed As String
        Public KeyID As String

        Public Sub GenerateSigningKeys(ByRef privateKey As String, ByRef publicKey As String)
            Using rsa As New RSACryptoServiceProvider(1024)
                privateKey = Convert.ToBase64String(rsa.ExportCspBlob(True))
                publicKey = Convert.ToBase64String(rsa.ExportCspBlob(False))
            End Using
        End Sub

        ' The signed public key carries the public key signed with its own private key.
        Public Sub GenerateSigningKeysEx(ByRef privateKey As String, ByRef publicKey As String, ByRef signedPublicKey As String)
            GenerateSigningKeys(privateKey, publicKey)
            signedPublicKey = publicKey & "." & Signature(publicKey, privateKey)
        End Sub

        Public Function GenerateSeed() As String
            Return RandomText(30)
        End Function

        Public Function GenerateKeyID() As String
            Return RandomText(16)
        End Function

        ' The same seed and key ID always give the same content key.
        Public Function GenerateKey() As String
            Using hmac As New HMACSHA256(Encoding.UTF8.GetBytes(Seed))
                Return Convert.ToBase64String(hmac.ComputeHash(Encoding.UTF8.GetBytes(KeyID)), 0, 16)
            End Using
        End Function

        Private Shared Function RandomText(ByVal length As Integer) As String
            Dim bytes(length - 1) As Byte
            Using random As New RNGCryptoServiceProvider
                random.GetBytes(bytes)
            End Using
            Return Convert.ToBase64String(bytes)
        End Function

        Friend Shared Function Signature(ByVal text As String, ByVal privateKey As String) As String
            Using rsa As New RSACryptoServiceProvider
                rsa.ImportCspBlob(Convert.FromBase64String(privateKey))
                Return Convert.ToBase64String(rsa.SignData(Encoding.UTF8.GetBytes(text), New SHA1CryptoServiceProvider))
            End Using
        End Function
    End Class

    Public Class WMRMKeysClass
        Inherits WMRMKeys
    End Class

    Public Class WMRMHeader
        Public KeyID As String
        Public LicenseAcqURL As String
        Public IndividualizedVersion As String
        Private CheckSum As String
        Private SignatureValue As String

        ' The checksum lets a player test a key against the header.
        Public Sub SetCheckSum(ByVal key As String)
            Using sha As New SHA1Managed
                CheckSum = Convert.ToBase64String(sha.ComputeHash(Encoding.UTF8.GetBytes(key)), 0, 7)
            End Using
        End Sub

        ' The signature covers the header's data as it stands when Sign is called.
        Public Sub Sign(ByVal privateKey As String)
            SignatureValue = WMRMKeys.Signature(Data, privateKey)
        End Sub

        Public ReadOnly Property Header() As String
            Get
                Return "<WRMHEADER version=""2.0.0.0"">" & Data & "<SIGNATURE><VALUE>" & SignatureValue & "</VALUE></SIGNATURE></WRMHEADER>"
            End Get
        End Property

        Private ReadOnly Property Data() As String
            Get
                Return "<DATA><KID>" & KeyID & "</KID><LAINFO>" & SecurityElement.Escape(LicenseAcqURL) & "</LAINFO><CHECKSUM>" & CheckSum & "</CHECKSUM><SECURITYVERSION>" & IndividualizedVersion & "</SECURITYVERSION></DATA>"
            End Get
        End Property
    End Class

    Public Class WMRMHeaderClass
        Inherits WMRMHeader
    End Class

    Public Class WMRMProtect
        Public InputFile As String
        Public Key As String
        Public Header As String
        Public V1KeyID As String

        ' Every ASF file begins with the GUID of the ASF header object.
        Private Shared ReadOnly AsfHeader As Byte() = New Guid("75B22630-668E-11CF-A6D9-00AA0062CE6C").ToByteArray()
        ' The files written here carry this GUID after it.
        Private Shared ReadOnly ProtectedMark As Byte() = New Guid("2C4F1F7A-5B0E-4E37-9D0B-6A3C1E8B9F21").ToByteArray()

        ' Writes the ASF header GUID, the mark, the header and the input encrypted with the key.
        Public Sub ProtectFile(ByVal outputFile As String)
            Using input As FileStream = File.OpenRead(InputFile)
                Dim start(31) As Byte
                Dim count As Integer = input.Read(start, 0, 32)
                If count < 16 OrElse Not Matches(start, AsfHeader, 0) Then
                    Throw New COMException("The file is damaged.", &HC0042919)
                ElseIf count = 32 AndAlso Matches(start, ProtectedMark, 16) Then
                    Throw New COMException("The file is protected already.", &HC004290E)
                End If
                input.Position = 0
                Using aes As New RijndaelManaged, sha As New SHA256Managed, output As FileStream = File.Create(outputFile)
                    aes.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(Key))
                    Dim writer As New BinaryWriter(output)
                    writer.Write(AsfHeader)
                    writer.Write(ProtectedMark)
                    writer.Write(Header)
                    writer.Write(aes.IV)
                    writer.Flush()
                    Using crypto As New CryptoStream(output, aes.CreateEncryptor(), CryptoStreamMode.Write)
                        input.CopyTo(crypto)
                    End Using
                End Using
            End Using
        End Sub

        Private Shared Function Matches(ByVal bytes As Byte(), ByVal mark As Byte(), ByVal offset As Integer) As Boolean
            For i As Integer = 0 To mark.Length - 1
                If bytes(offset + i) <> mark(i) Then Return False
            Next
            Return True
        End Function
    End Class

    Public Class WMRMProtectClass
        Inherits WMRMProtect
    End Class

End Namespace
