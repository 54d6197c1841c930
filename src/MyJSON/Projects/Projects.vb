' Data-contract classes for DataContractJsonSerializer covering two JSON shapes. Projects is a
' page whose data list holds Project entries and whose links give the self, first, prev, next and
' last URLs. ProjectDetails is a single project wrapped in data. Both reuse Status, Budget,
' Employer and Self, so a change to one of those classes affects both shapes.
Imports System.Runtime.Serialization

Namespace MyJSON.Projects

    <DataContract()>
    Friend Class Status
        ''' <summary>
        ''' ULong takes only whole non-negative numbers from the JSON.
        ''' </summary>
        <DataMember()> Friend id As ULong
        <DataMember()> Friend name As String
    End Class

    <DataContract()>
    Friend Class Budget
        ''' <summary>
        ''' The initializer only matters for objects built in code, since the serializer creates
        ''' instances without running constructors; a missing amount still reads as 0, the ULong
        ''' default.
        ''' </summary>
        <DataMember()> Friend amount As ULong = 0UL
        <DataMember()> Friend currency As String
    End Class

    <DataContract()>
    Friend Class Company
        <DataMember()> Friend name As String
    End Class

    <DataContract()>
    Friend Class Employer
        <DataMember()> Friend id As ULong
        <DataMember()> Friend type As String
        <DataMember()> Friend login As String
        <DataMember()> Friend first_name As String
        <DataMember()> Friend last_name As String
        ''' <summary>
        ''' IsRequired False is also the default, so a missing company just leaves the field
        ''' Nothing.
        ''' </summary>
        <DataMember(IsRequired:=False)> Friend company As Company
    End Class

    <DataContract()>
    Friend Class Self
        <DataMember()> Friend api As String
        <DataMember()> Friend web As String
    End Class


    <DataContract()>
    Public Class ProjectLinks
        <DataMember()> Friend self As Self
    End Class

    <DataContract()>
    Friend Class TagClass
        <DataMember()> Friend id As String
        <DataMember()> Friend name As String
    End Class

    <DataContract()>
    Public Class ProjectAttributes
        <DataMember()> Friend name As String
        <DataMember()> Friend description As String
        <DataMember()> Friend description_html As String
        <DataMember()> Friend status As Status
        <DataMember()> Friend budget As Budget
        <DataMember()> Friend bid_count As ULong
        <DataMember()> Friend is_remote_job As Boolean
        <DataMember()> Friend is_premium As Boolean
        <DataMember()> Friend is_only_for_plus As Boolean
        <DataMember()> Friend safe_type As String
        <DataMember()> Friend is_personal As Boolean
        <DataMember()> Friend employer As Employer
        <DataMember()> Friend expired_at As String
        <DataMember()> Friend tags As List(Of TagClass)
    End Class

    <DataContract()>
    Friend Class Project
        ''' <summary>
        ''' IsRequired True makes deserialization throw a SerializationException for any project
        ''' entry without an id.
        ''' </summary>
        <DataMember(IsRequired:=True)> Friend id As ULong
        <DataMember()> Friend attributes As ProjectAttributes
        <DataMember()> Friend links As ProjectLinks
    End Class

    <DataContract()>
    Friend Class LinksProjects
        <DataMember()> Friend self As String
        ''' <summary>
        ''' Brackets are needed because Next is a Visual Basic keyword; the JSON member name stays
        ''' next.
        ''' </summary>
        <DataMember()> Friend [next] As String
        <DataMember(IsRequired:=False)> Friend last As String
        <DataMember()> Friend prev As String
        <DataMember()> Friend first As String
    End Class

    <DataContract()>
    Friend Class Projects
        <DataMember()> Friend data As List(Of Project)
        <DataMember()> Friend links As LinksProjects
    End Class



    <DataContract()>
    Friend Class ProjectDetails
        <DataMember()> Friend data As ProjectDetailsData
    End Class

    <DataContract()>
    Friend Class ProjectDetailsData
        ''' <summary>
        ''' Here the id is a String while Project.id is a ULong, so the list and details shapes
        ''' cannot be swapped for each other.
        ''' </summary>
        <DataMember()> Friend id As String
        <DataMember()> Friend type As String
        <DataMember()> Friend attributes As ProjectDetailsAttributes
        <DataMember()> Friend links As ProjectDetailsLinks
    End Class

    <DataContract()>
    Public Class ProjectDetailsAttributes
        <DataMember()> Friend name As String
        <DataMember()> Friend description_html As String
        <DataMember()> Friend employer As Employer
        <DataMember()> Friend status As Status
        <DataMember()> Friend budget As Budget
        <DataMember()> Friend safe_type As String
        <DataMember()> Friend expired_at As String
    End Class

    <DataContract()>
    Public Class ProjectDetailsLinks
        <DataMember()> Friend self As Self
    End Class


End Namespace
