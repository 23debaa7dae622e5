' Stand-in for the Windows Media Encoder's COM library (WMEncoderLib), which can't be had here.
' Declarations only: CourseOption's live DRM path names these types, but nothing in GalveVan
' creates them.
Namespace WMEncoderLib

    Public Interface IWMDRMContentAuthor
        Function CreateDRMProfile(ByVal licenseURL As String, ByVal privateKey As String, ByVal signedPublicKey As String, ByVal privateKeyHeader As String, ByVal publicKeyHeader As String, ByRef profileID As String, ByRef seed As String) As String
        Sub SetSessionDRMProfile(ByVal profileID As String, ByRef keyID As String)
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
    End Class

End Namespace
