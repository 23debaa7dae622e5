' Stand-in for the DRM web service that GalveVan's proxy (src/DRM/MediaDRMService.vb) calls, which
' can't be had here. It has only the WebMethods GalveVan calls, with the proxy's names and
' parameters, and answers them from the data in MediaDRMService.xml. Changes stay in memory while
' the host (Host.vb) runs.
Imports System.IO
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports MediaDRMService.DRM

<WebService([Namespace]:="http://tempuri.org/ASPNET.StarterKit.Commerce/MediaDRMService")> _
Public Class MediaDRMService
    Inherits WebService

    ' Tables: Admins, Rights, Groups, Seeds (the DRM profiles) and SeedRights, every column a string.
    Private Shared ReadOnly Data As New DataSet

    Shared Sub New()
        Data.ReadXml(Path.Combine(HttpRuntime.AppDomainAppPath, "MediaDRMService.xml"))
    End Sub

    Public AuthSoapHdValue As AuthSoapHd

    <WebMethod(), SoapHeader("AuthSoapHdValue")> _
    Public Function AdminLogin() As String
        For Each admin As DataRow In Find("Admins", "UserName", AuthSoapHdValue.UserName)
            If admin("Password") = AuthSoapHdValue.Password Then Return admin("AdminID")
        Next
        Return ""
    End Function

    <WebMethod()> _
    Public Function GetAdminGUID(ByVal AdminID As Integer) As String
        Return Find("Admins", "AdminID", AdminID)(0)("GUID")
    End Function

    <WebMethod()> _
    Public Function GetAdminDetails(ByVal AdminID As String) As CustomerDetails
        Dim admin As DataRow = Find("Admins", "AdminID", AdminID)(0)
        Dim details As New CustomerDetails
        details.IsCustomURL = CBool(admin("IsCustomURL"))
        details.LicenseURL = admin("LicenseURL")
        Return details
    End Function

    <WebMethod()> _
    Public Function GetCourseListFileDRM(ByVal AdminID As String) As DataSet
        Dim list As DataTable = NewList("b", "SeedID", "SeedName")
        For Each seed As DataRow In Find("Seeds", "AdminID", AdminID)
            If CBool(seed("IsFileDRM")) Then list.Rows.Add(seed("SeedID"), seed("SeedName"))
        Next
        Return list.DataSet
    End Function

    <WebMethod()> _
    Public Function GetSeedDetails(ByVal SeedID As Integer, ByVal AdminID As String) As SeedDetails
        Dim seed As DataRow = FindSeed(SeedID, AdminID)
        If seed Is Nothing Then Return Nothing
        Dim details As New SeedDetails
        For Each field As Reflection.FieldInfo In GetType(SeedDetails).GetFields()
            If Not IsDBNull(seed(field.Name)) Then field.SetValue(details, seed(field.Name))
        Next
        Return details
    End Function

    <WebMethod()> _
    Public Function SearchSeedIsFileDRM(ByVal seedID As String, ByVal AdminID As String) As String
        Dim seed As DataRow = FindSeed(seedID, AdminID)
        If seed IsNot Nothing AndAlso CBool(seed("IsFileDRM")) Then Return seedID
        Return ""
    End Function

    ' A profile whose signed public key is "FileDRMNull" was made for file DRM.
    <WebMethod()> _
    Public Function AddSeed(ByVal Seed As String, ByVal seedName As String, ByVal keyID As String, ByVal rightID As String, ByVal privateKey As String, ByVal SignedPubKey As String, ByVal PublicKey As String, ByVal PublicKey7 As String, ByVal Individualization As String, ByVal createDate As Date, ByVal updatedate As Date, ByVal Password As String, ByVal DownURL As String, ByVal AdminID As String) As String
        Dim seeds As DataTable = Data.Tables("Seeds")
        Dim row As DataRow = seeds.NewRow()
        Dim lastID As Integer = 0
        For Each other As DataRow In seeds.Rows
            lastID = Math.Max(lastID, CInt(other("SeedID")))
        Next
        row("SeedID") = lastID + 1
        row("AdminID") = AdminID
        row("IsFileDRM") = (SignedPubKey = "FileDRMNull").ToString().ToLower()
        seeds.Rows.Add(row)
        Store(row, Seed, seedName, keyID, rightID, privateKey, SignedPubKey, PublicKey, PublicKey7, Individualization)
        If Find("Rights", "RightsID", rightID).Exists(Function(right) right("AdminID") = AdminID) Then SeedRightsAdd(row("SeedID"), rightID, AdminID)
        Return row("SeedID")
    End Function

    <WebMethod()> _
    Public Function SeedUpdate(ByVal SeedID As String, ByVal Seed As String, ByVal courseID As String, ByVal seedName As String, ByVal RightID As Integer, ByVal keyID As String, ByVal privateKey As String, ByVal SignedPubKey As String, ByVal PublicKey As String, ByVal PublicKey7 As String, ByVal Individualization As String, ByVal createDate As Date, ByVal updatedate As Date, ByVal AdminID As String) As String
        Dim row As DataRow = FindSeed(SeedID, AdminID)
        If row Is Nothing Then Return ""
        Store(row, Seed, seedName, keyID, RightID, privateKey, SignedPubKey, PublicKey, PublicKey7, Individualization)
        Return SeedID
    End Function

    <WebMethod()> _
    Public Function SeedRightsAdd(ByVal SeedID As Integer, ByVal RightsID As Integer, ByVal AdminID As String) As String
        If FindSeed(SeedID, AdminID) Is Nothing Then Return ""
        Dim row As DataRow = Data.Tables("SeedRights").NewRow()
        row("SeedID") = SeedID
        row("RightsID") = RightsID
        Data.Tables("SeedRights").Rows.Add(row)
        Return SeedID
    End Function

    <WebMethod()> _
    Public Function GetRightsList(ByVal AdminID As String) As DataSet
        Return AdminRows("RightsList", "Rights", AdminID, "rightsID", "rightsDescription")
    End Function

    <WebMethod()> _
    Public Function GetGroupsList(ByVal AdminID As String) As DataSet
        Return AdminRows("GroupsList", "Groups", AdminID, "GroupID", "GroupName")
    End Function

    <WebMethod()> _
    Public Function GetSeedRights(ByVal AdminID As Integer, ByVal SeedID As Integer) As DataSet
        Dim list As DataTable = NewList("GetSeedRights", "RightsID", "RightsInfo")
        If FindSeed(SeedID, AdminID) IsNot Nothing Then
            For Each seedRight As DataRow In Find("SeedRights", "SeedID", SeedID)
                list.Rows.Add(seedRight("RightsID"), Find("Rights", "RightsID", seedRight("RightsID"))(0)("RightsDescription"))
            Next
        End If
        Return list.DataSet
    End Function

    Private Shared Sub Store(ByVal row As DataRow, ByVal Seed As String, ByVal seedName As String, ByVal keyID As String, ByVal rightID As String, ByVal privateKey As String, ByVal SignedPubKey As String, ByVal PublicKey As String, ByVal PublicKey7 As String, ByVal Individualization As String)
        row("Seed") = Seed
        row("SeedName") = seedName
        row("KeyID") = keyID
        row("RightID") = rightID
        row("PrivateKey") = privateKey
        row("SignedPubKey") = SignedPubKey
        row("PublicKey") = PublicKey
        row("PublicKey7") = PublicKey7
        row("Individualization") = Individualization
    End Sub

    ' The rows of a table whose column holds the value.
    Private Shared Function Find(ByVal table As String, ByVal column As String, ByVal value As String) As List(Of DataRow)
        Dim found As New List(Of DataRow)
        For Each row As DataRow In Data.Tables(table).Rows
            If row(column) = value Then found.Add(row)
        Next
        Return found
    End Function

    ' The administrator's profile with that ID, or Nothing.
    Private Shared Function FindSeed(ByVal SeedID As String, ByVal AdminID As String) As DataRow
        For Each seed As DataRow In Find("Seeds", "SeedID", SeedID)
            If seed("AdminID") = AdminID Then Return seed
        Next
        Return Nothing
    End Function

    ' The administrator's rows of a table, as a list with those columns (found without regard to case).
    Private Shared Function AdminRows(ByVal name As String, ByVal table As String, ByVal AdminID As String, ByVal ParamArray columns() As String) As DataSet
        Dim list As DataTable = NewList(name, columns)
        For Each row As DataRow In Find(table, "AdminID", AdminID)
            list.Rows.Add(Array.ConvertAll(columns, Function(column) row(column)))
        Next
        Return list.DataSet
    End Function

    ' An empty table of string columns in a DataSet of its own, as the lists are returned.
    Private Shared Function NewList(ByVal name As String, ByVal ParamArray columns() As String) As DataTable
        Dim list As DataTable = New DataSet().Tables.Add(name)
        For Each column As String In columns
            list.Columns.Add(column)
        Next
        Return list
    End Function
End Class
