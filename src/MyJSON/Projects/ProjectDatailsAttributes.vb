Namespace MyJSON.Projects
<System.Runtime.Serialization.DataContract()> Public Class ProjectDatailsAttributes
    <System.Runtime.Serialization.DataMember()> Friend name As String
    <System.Runtime.Serialization.DataMember()> Friend description_html As String
    ''' <summary>
    ''' Qualified from MyJSON because inside MyJSON.Projects a bare Employer names the class Projects.Employer.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend employer As MyJSON.Employer.Employer
    <System.Runtime.Serialization.DataMember()> Friend status As Status
    <System.Runtime.Serialization.DataMember()> Friend budget As Budget
    <System.Runtime.Serialization.DataMember()> Friend safe_type As String
    ''' <summary>
    ''' expired_at is a raw string, unparsed here.
    ''' </summary>
    <System.Runtime.Serialization.DataMember()> Friend expired_at As String
End Class
End Namespace
