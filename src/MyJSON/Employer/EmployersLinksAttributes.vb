' Mirrors the JSON of an employer listing as data-contract classes, so a serializer can fill each
' Friend field from the JSON key of the same name. Employers is the root. Its data list holds
' Employer entries, and each entry nests profile attributes (rating, reviews, location) plus
' links. EmployersLinks carries the self, next and last page references. No logic runs here, and
' renaming any field changes the key it binds to.
Namespace MyJSON.Employer
<System.Runtime.Serialization.DataContract()> _
Class Country
    ''' <summary>
    ''' Unsigned, so only non-negative identifiers can be held.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend id As UInteger
    <System.Runtime.Serialization.DataMember()> Friend name As String
End Class
<System.Runtime.Serialization.DataContract()> _
Class City
    <System.Runtime.Serialization.DataMember()> Friend id As UInteger
    <System.Runtime.Serialization.DataMember()> Friend name As String
End Class
<System.Runtime.Serialization.DataContract()> _
Class EmployerLocationClass
    ''' <summary>
    ''' Country and city are nested contracts; when a key is absent, the data-contract serializer
    ''' leaves the field Nothing instead of creating an empty object.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend country As Country
    <System.Runtime.Serialization.DataMember()> Friend city As City
End Class
<System.Runtime.Serialization.DataContract()> _
Class EmployerAttributes
    <System.Runtime.Serialization.DataMember()> Friend login As String
    <System.Runtime.Serialization.DataMember()> Friend first_name As String
    <System.Runtime.Serialization.DataMember()> Friend last_name As String
    ''' <summary>
    ''' Dates stay as raw strings, and nothing here parses or checks their format.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend birth_date As String
    ''' <summary>
    ''' ULong is the widest unsigned type, so large positive ratings fit but negative ones cannot be
    ''' held.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend rating As ULong
    <System.Runtime.Serialization.DataMember()> Friend rating_position As ULong
    <System.Runtime.Serialization.DataMember()> Friend arbitrages As UInteger
    <System.Runtime.Serialization.DataMember()> Friend positive_reviews As UInteger
    <System.Runtime.Serialization.DataMember()> Friend negative_reviews As UInteger
    <System.Runtime.Serialization.DataMember()> Friend is_plus_active As Boolean
    <System.Runtime.Serialization.DataMember()> Friend is_online As Boolean
    <System.Runtime.Serialization.DataMember()> Friend location As EmployerLocationClass
    ''' <summary>
    ''' Typed as Object, so no nested contract fixes the shape of contacts.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend contacts As Object
    <System.Runtime.Serialization.DataMember()> Friend created_at As String
End Class
<System.Runtime.Serialization.DataContract()> _
Class EmployerLinksSelf
    <System.Runtime.Serialization.DataMember()> Friend api As String
    <System.Runtime.Serialization.DataMember()> Friend web As String
End Class
<System.Runtime.Serialization.DataContract()> _
Class EmployerLinks
    ''' <summary>
    ''' Here self is an object with api and web addresses, unlike the single string in
    ''' EmployersLinks.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend self As EmployerLinksSelf
    <System.Runtime.Serialization.DataMember()> Friend reviews As String
End Class
<System.Runtime.Serialization.DataContract()> _
Class Employer
    <System.Runtime.Serialization.DataMember()> Friend id As String
    <System.Runtime.Serialization.DataMember()> Friend type As String
    <System.Runtime.Serialization.DataMember()> Friend attributes As EmployerAttributes
    <System.Runtime.Serialization.DataMember()> Friend links As EmployerLinks
End Class
<System.Runtime.Serialization.DataContract()> _
Class EmployersLinks
    <System.Runtime.Serialization.DataMember()> Friend self As String
    ''' <summary>
    ''' The brackets escape the Visual Basic keyword, so the member name, and therefore the JSON
    ''' key, stays next.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend [next] As String
    <System.Runtime.Serialization.DataMember()> Friend last As String
End Class
<System.Runtime.Serialization.DataContract()> _
Class Employers
    <System.Runtime.Serialization.DataMember()> Friend data As List(Of Employer)
    <System.Runtime.Serialization.DataMember()> Friend links As EmployersLinks
End Class
End Namespace
