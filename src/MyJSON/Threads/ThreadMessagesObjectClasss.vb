' Data contracts for message threads and their messages, filled from JSON whose key names match
' the field names. Threads wraps a list of ThreadObjectClass items. Each thread nests attributes,
' whose participants hold from and to parties, and links with api and web addresses. Messages is a
' second root: its data list holds MessagesDataObjectClass entries, and its meta repeats a whole
' ThreadObjectClass, so one response yields both the messages and their thread. Thread attributes
' and message attributes share ThreadParticipantsObjectClass, so a change there affects both.
Namespace MyJSON.Threads
<System.Runtime.Serialization.DataContract()> _
Class Threads
    <System.Runtime.Serialization.DataMember()> Friend data As List(Of ThreadObjectClass)
End Class
<System.Runtime.Serialization.DataContract()> _
Class ThreadObjectClass
    <System.Runtime.Serialization.DataMember()> Friend id As String
    <System.Runtime.Serialization.DataMember()> Friend type As String
    <System.Runtime.Serialization.DataMember()> Friend attributes As ThreadAttribuetsObjectClass
    <System.Runtime.Serialization.DataMember()> Friend links As ThreadLinksObjectClass

End Class
<System.Runtime.Serialization.DataContract()> _
Class ThreadAttribuetsObjectClass
    <System.Runtime.Serialization.DataMember()> Friend subject As String
    ''' <summary>
    ''' Post times stay as text, and nothing here parses or orders them.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend first_post_at As String
    <System.Runtime.Serialization.DataMember()> Friend last_post_at As String
    ''' <summary>
    ''' Unsigned count, so a negative value cannot be held.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend messages_count As UInteger
    <System.Runtime.Serialization.DataMember()> Friend is_unread As Boolean
    ''' <summary>
    ''' These three flags are strings, not Boolean like is_unread, so they keep the raw text and any
    ''' test of them compares text.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend has_attachments As String
    <System.Runtime.Serialization.DataMember()> Friend is_project_working_area As String
    <System.Runtime.Serialization.DataMember()> Friend is_contest_working_area As String
    <System.Runtime.Serialization.DataMember()> Friend participants As ThreadParticipantsObjectClass
End Class
<System.Runtime.Serialization.DataContract()> _
Class ThreadParticipantsObjectClass
    <System.Runtime.Serialization.DataMember()> Friend from As ThreadParticipantsFromObjectClass
    ''' <summary>
    ''' The brackets escape the keyword To, so the member and its JSON key stay to.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend [to] As ThreadParticipantsToObjectClass
End Class
<System.Runtime.Serialization.DataContract()> _
Class ThreadParticipantsFromObjectClass
    <System.Runtime.Serialization.DataMember()> Friend id As String
    <System.Runtime.Serialization.DataMember()> Friend type As String
    <System.Runtime.Serialization.DataMember()> Friend login As String
    <System.Runtime.Serialization.DataMember()> Friend first_name As String
    <System.Runtime.Serialization.DataMember()> Friend last_name As String
    <System.Runtime.Serialization.DataMember()> Friend self As String
    <System.Runtime.Serialization.DataMember()> Friend visited_at As String
End Class
<System.Runtime.Serialization.DataContract()> _
Class ThreadParticipantsToObjectClass
    <System.Runtime.Serialization.DataMember()> Friend id As String
    <System.Runtime.Serialization.DataMember()> Friend type As String
    <System.Runtime.Serialization.DataMember()> Friend login As String
    <System.Runtime.Serialization.DataMember()> Friend first_name As String
    <System.Runtime.Serialization.DataMember()> Friend last_name As String
    <System.Runtime.Serialization.DataMember()> Friend self As String
    <System.Runtime.Serialization.DataMember()> Friend visited_at As String
End Class
<System.Runtime.Serialization.DataContract()> _
Class ThreadLinksObjectClass
    <System.Runtime.Serialization.DataMember()> Friend self As ThreadLinksSelfObjectClass

End Class
<System.Runtime.Serialization.DataContract()> _
Class ThreadLinksSelfObjectClass
    <System.Runtime.Serialization.DataMember()> Friend api As String
    <System.Runtime.Serialization.DataMember()> Friend web As String

End Class
<System.Runtime.Serialization.DataContract()> _
Class Messages
    <System.Runtime.Serialization.DataMember()>
    Friend data As List(Of MessagesDataObjectClass)

    <System.Runtime.Serialization.DataMember()>
    Friend meta As MessagesMetaObjectClass
End Class
<System.Runtime.Serialization.DataContract()> _
Class MessagesDataObjectClass
    <System.Runtime.Serialization.DataMember()>
    Friend id As String

    <System.Runtime.Serialization.DataMember()>
    Friend type As String

    <System.Runtime.Serialization.DataMember()>
    Friend attributes As MessagesAttribuetsObjectClass
End Class
<System.Runtime.Serialization.DataContract()> _
Class MessagesAttribuetsObjectClass
    <System.Runtime.Serialization.DataMember()>
    Friend message_html As String

    <System.Runtime.Serialization.DataMember()>
    Friend posted_at As String

    ''' <summary>
    ''' Typed as Object, so no contract constrains the JSON shape of attachments.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()>
    Friend attachments As Object

    ''' <summary>
    ''' Reuses the thread participant types, so each message carries its own from and to parties.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()>
    Friend participants As ThreadParticipantsObjectClass

    <System.Runtime.Serialization.DataMember()>
    Friend type As String

    <System.Runtime.Serialization.DataMember()>
    Friend is_unread As Boolean
End Class
<System.Runtime.Serialization.DataContract()> _
Class MessagesMetaObjectClass
    ''' <summary>
    ''' A full thread object, with the same nested attributes and links as the entries in
    ''' Threads.data.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()>
    Friend thread As ThreadObjectClass
End Class
End Namespace
