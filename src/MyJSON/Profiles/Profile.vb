' Data-contract classes for DataContractJsonSerializer, nested as data then attributes, so a
' parsed MyProfile exposes the login at data.attributes.login. Every attribute is declared as
' String except is_plus_active, a Boolean; counts, ratings and dates are therefore held as text
' rather than numbers.
Imports System.Runtime.Serialization

Namespace MyJSON.Profiles

    <DataContract()>
    Friend Class MyProfile
        <DataMember()> Friend data As MyProfileDataObjectClass
    End Class

    <DataContract()>
    Friend Class MyProfileDataObjectClass
        <DataMember()> Friend id As String
        <DataMember()> Friend type As String
        <DataMember()> Friend attributes As MyProfileAttributesObjectClass
    End Class

    <DataContract()>
    Friend Class MyProfileAttributesObjectClass
        <DataMember()> Friend login As String
        <DataMember()> Friend first_name As String
        <DataMember()> Friend second_name As String
        <DataMember()> Friend rating As String
        <DataMember()> Friend rating_position As String
        <DataMember()> Friend positive_reviews As String
        <DataMember()> Friend negative_reviews As String
        <DataMember()> Friend is_plus_active As Boolean
        <DataMember()> Friend plus_ends_at As String
        <DataMember()> Friend active_projects As String
        <DataMember()> Friend completed_projects As String
        <DataMember()> Friend success_rate As String
        <DataMember()> Friend view_count As String
    End Class


End Namespace
