' Data-contract classes for DataContractJsonSerializer: a Feed holds a data list of FeedItem
' entries and a links object with its self URL. Each item nests attributes with the sender,
' message text, new flag and creation time, plus a link to a project.
Imports System.Runtime.Serialization

Namespace MyJSON.Feed

    <DataContract()>
    Friend Class Feed

        <DataMember()> Friend data As List(Of FeedItem)
        <DataMember()> Friend links As FeedLinks

    End Class

    <DataContract()>
    Friend Class FeedItem
        <DataMember()> Friend id As String
        <DataMember()> Friend type As String
        <DataMember()> Friend attributes As AttributesClass
        <DataMember()> Friend links As LinksClass
    End Class


    <DataContract()>
    Friend Class FeedLinks
        <DataMember()> Friend self As String
    End Class


    <DataContract()>
    Public Class AttributesClass
        <DataMember()> Friend from As FromClass
        <DataMember()> Friend message As String
        <DataMember()> Friend is_new As Boolean
        <DataMember()> Friend created_at As String
        ''' <summary>
        ''' ad_url has no DataMember, so the serializer neither reads nor writes it; it stays
        ''' Nothing after parsing unless code sets it.
        ''' </summary>
        Friend ad_url As String
    End Class

    <DataContract()>
    Public Class FromClass
        <DataMember()> Friend id As String
        <DataMember()> Friend type As String
        <DataMember()> Friend login As String
        <DataMember()> Friend self As String
    End Class

    <DataContract()>
    Friend Class LinksClass
        <DataMember()> Friend project As String
    End Class

End Namespace
