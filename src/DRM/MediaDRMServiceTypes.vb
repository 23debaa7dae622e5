Namespace DRM

    ''' <summary>
    ''' The SOAP header of AdminLogin: the credentials it checks.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService", IsNullable:=False)> _
    Public Class AuthSoapHd
        Inherits System.Web.Services.Protocols.SoapHeader
        Public UserName As String
        Public Password As String
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService")> _
    Public Class SeedDetails
        Public Seed As String
        Public SeedName As String
        Public KeyID As String
        Public RightID As String
        Public PrivateKey As String
        Public SignedPubKey As String
        Public PublicKey As String
        Public PublicKey7 As String
        Public Individualization As String
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService")> _
    Public Class CustomerDetails
        Public IsCustomURL As Boolean
        Public LicenseURL As String
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService")> _
    Public Class RightsDetails
    End Class

    ''' <summary>
    ''' The administrator's file DRM profiles: table b (SeedID, SeedName).
    ''' </summary>
    Public Class CourseListFileDRM
        Inherits DataSet
        Public ReadOnly Property b() As DataTable
            Get
                Return Tables("b")
            End Get
        End Property
    End Class

    '''<remarks/>
    Public Class CourseListLiveDRM
        Inherits DataSet
    End Class

    ''' <summary>
    ''' The administrator's rights: table RightsList (rightsID, rightsDescription).
    ''' </summary>
    Public Class DataSetRightsList
        Inherits DataSet
        Public ReadOnly Property RightsList() As DataTable
            Get
                Return Tables("RightsList")
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The rights of one profile: table GetSeedRights (RightsID, RightsInfo).
    ''' </summary>
    Public Class DatasetSeedRights
        Inherits DataSet
        Public ReadOnly Property GetSeedRights() As DataTable
            Get
                Return Tables("GetSeedRights")
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The administrator's groups: table GroupsList (GroupID, GroupName).
    ''' </summary>
    Public Class GroupList
        Inherits DataSet
    End Class

End Namespace
