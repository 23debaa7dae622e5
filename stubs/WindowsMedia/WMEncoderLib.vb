' Stand-in for the Windows Media Encoder's COM library (WMEncoderLib), which can't be had here. It
' has only what CourseOption's live DRM path calls: an encoder whose DRM content author makes
' profiles and keeps them in memory, with a new seed, profile ID and key ID each. It calls no
' licence server and encodes nothing.
Namespace WMEncoderLib

    Public Interface IWMDRMContentAuthor
        Function CreateDRMProfile(ByVal licenseURL As String, ByVal privateKey As String, ByVal signedPublicKey As String, ByVal privateKeyHeader As String, ByVal publicKeyHeader As String, ByRef profileID As String, ByRef seed As String) As String
        Sub SetSessionDRMProfile(ByVal profileID As String, ByRef keyID As String)
        ReadOnly Property DRMProfileCollection() As IWMDRMProfileCollection
    End Interface

    Public Interface IWMDRMProfileCollection
        Function Item(ByVal index As Integer) As IWMDRMProfile
        ReadOnly Property Count() As Integer
    End Interface

    Public Interface IWMDRMProfile
        ReadOnly Property ID() As String
    End Interface

    Public Interface IWMDRMAttributes
    End Interface

    Public Class WMEncoder
        Private ReadOnly Author As New DRMContentAuthor

        Public ReadOnly Property EncoderDRMContentAuthor() As IWMDRMContentAuthor
            Get
                Return Author
            End Get
        End Property
    End Class

    Friend Class DRMContentAuthor
        Implements IWMDRMContentAuthor, IWMDRMProfileCollection

        Private ReadOnly Profiles As New List(Of IWMDRMProfile)
        Private ReadOnly Keys As New WMRMOBJSLib.WMRMKeys

        ' Makes a profile with a new ID and seed. What it returns stands for the licence server's
        ' certificate: here the signed public key it was given.
        Public Function CreateDRMProfile(ByVal licenseURL As String, ByVal privateKey As String, ByVal signedPublicKey As String, ByVal privateKeyHeader As String, ByVal publicKeyHeader As String, ByRef profileID As String, ByRef seed As String) As String Implements IWMDRMContentAuthor.CreateDRMProfile
            profileID = Guid.NewGuid().ToString("B")
            seed = Keys.GenerateSeed()
            Profiles.Add(New DRMProfile(profileID))
            Return signedPublicKey
        End Function

        ' Each session takes a new key ID.
        Public Sub SetSessionDRMProfile(ByVal profileID As String, ByRef keyID As String) Implements IWMDRMContentAuthor.SetSessionDRMProfile
            keyID = Keys.GenerateKeyID()
        End Sub

        Public ReadOnly Property DRMProfileCollection() As IWMDRMProfileCollection Implements IWMDRMContentAuthor.DRMProfileCollection
            Get
                Return Me
            End Get
        End Property

        Public Function Item(ByVal index As Integer) As IWMDRMProfile Implements IWMDRMProfileCollection.Item
            Return Profiles(index)
        End Function

        Public ReadOnly Property Count() As Integer Implements IWMDRMProfileCollection.Count
            Get
                Return Profiles.Count
            End Get
        End Property
    End Class

    Friend Class DRMProfile
        Implements IWMDRMProfile

        Private ReadOnly ProfileID As String

        Public Sub New(ByVal profileID As String)
            Me.ProfileID = profileID
        End Sub

        Public ReadOnly Property ID() As String Implements IWMDRMProfile.ID
            Get
                Return ProfileID
            End Get
        End Property
    End Class

End Namespace
