''' <summary>
''' Data contracts exchanged with the service: credentials, the detail carried by typed faults, the
''' pre-authentication answer and software update entries. They all share one contract namespace, so
''' the serializer matches them to the service's XML by that namespace and the member names.
''' </summary>
<DataContract([Namespace]:="http://schemas.datacontract.org/2004/07/")>
Public Class Authentication
    <DataMember> Public Property UserName As String
    <DataMember> Public Property UserPassword As String
End Class

<DataContract([Namespace]:="http://schemas.datacontract.org/2004/07/")>
Public Class VPOSServiceException
    <DataMember> Public Property Message As String
End Class

<DataContract([Namespace]:="http://schemas.datacontract.org/2004/07/")>
Public Class PreAuthenticate
    <DataMember> Public Property IsAuthenticated As Boolean
    <DataMember> Public Property CompanyCode As String
End Class

<DataContract([Namespace]:="http://schemas.datacontract.org/2004/07/")>
Public Class SoftwareUpdateInfo
    <DataMember> Public Property Version As String
    <DataMember> Public Property FileName As String
End Class
