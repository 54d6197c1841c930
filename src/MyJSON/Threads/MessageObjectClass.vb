' Two data contracts for message bodies: SupportMessage pairs a subject with HTML text, while
' MessageObjectClass carries the HTML text alone.
Namespace MyJSON.Threads
<System.Runtime.Serialization.DataContract()> _
Class SupportMessage
    <System.Runtime.Serialization.DataMember()> _
    Friend subject As String

    <System.Runtime.Serialization.DataMember()> _
    Friend message_html As String
End Class
<System.Runtime.Serialization.DataContract()> _
Class MessageObjectClass
    <System.Runtime.Serialization.DataMember()> _
    Friend message_html As String
End Class
End Namespace
