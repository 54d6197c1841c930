' Holds a skills list response: Skills.data collects Skill entries, each with an id kept as a
' string and a name.
Namespace MyJSON.Skills
<System.Runtime.Serialization.DataContract()> _
Class Skill
    <System.Runtime.Serialization.DataMember()> _
    Friend id As String

    <System.Runtime.Serialization.DataMember()> _
    Friend name As String
End Class
<System.Runtime.Serialization.DataContract()> _
Class Skills
    <System.Runtime.Serialization.DataMember()> _
    Friend data As List(Of Skill)
End Class
End Namespace
