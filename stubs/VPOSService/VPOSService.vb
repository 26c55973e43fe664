' Plain stand-in for the VPOS web service: hosts IService at the Address in App.config, answers from its appSettings.
Public Module Program
    Sub Main()
        Start()
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Function Start() As ServiceHost
        Dim host As New ServiceHost(GetType(VPOSService))
        host.AddServiceEndpoint(GetType(IService), New BasicHttpBinding(), Setting("Address"))
        host.Open()
        Return host
    End Function

    Public Function Setting(name As String) As String
        Return ConfigurationManager.AppSettings(name)
    End Function
End Module

Public Class VPOSService
    Implements IService

    Private Shared ReadOnly Batches As New List(Of (Kind As String, Company As String, LastUpdateTimeStamp As Date, Received As Date))

    Private Function Valid(UserName As String, UserPassword As String) As Boolean
        Return UserName = Setting("UserName") AndAlso UserPassword = Setting("UserPassword")
    End Function

    Private Sub Check(a As Authentication)
        Dim message = "User " & a.UserName & " is not authenticated."
        If Not Valid(a.UserName, a.UserPassword) Then Throw New FaultException(Of VPOSServiceException)(New VPOSServiceException With {.Message = message}, message)
    End Sub

    Private Function Keep(Kind As String, CompanyCode As String, LastUpdateTimeStamp As Date, a As Authentication) As Integer
        Check(a)
        Batches.Add((Kind, CompanyCode, LastUpdateTimeStamp, Date.Now))
        Return Batches.Where(Function(b) b.Kind = Kind AndAlso b.Company = CompanyCode).Count()
    End Function

    Public Function GetPermittedTableList(objAuthentication As Authentication) As String Implements IService.GetPermittedTableList
        Check(objAuthentication)
        Return Setting("PermittedTables")
    End Function

    Public Function ProcessMaintenanceData(MaintenanceVersion As Integer, CompanyCode As String, LastUpdateTimeStamp As Date, objAuthentication As Authentication) As Integer Implements IService.ProcessMaintenanceData
        Return Keep("Maintenance", CompanyCode, LastUpdateTimeStamp, objAuthentication)
    End Function

    Public Function ProcessTransactionData(FileVersion As String, CompanyCode As String, objAuthentication As Authentication) As Integer Implements IService.ProcessTransactionData
        Return Keep("Transaction", CompanyCode, Nothing, objAuthentication)
    End Function

    Public Function ProcessLiveTransactionData(FileVersion As String, CompanyCode As String, objAuthentication As Authentication) As Integer Implements IService.ProcessLiveTransactionData
        Return Keep("LiveTransaction", CompanyCode, Nothing, objAuthentication)
    End Function

    Public Function GetOutletsMaintenanceUpdates(dt__1 As Date, CompanyCode As String, objAuthentication As Authentication) As Boolean Implements IService.GetOutletsMaintenanceUpdates
        Check(objAuthentication)
        Return Batches.Any(Function(b) b.Kind = "Maintenance" AndAlso b.Company = CompanyCode AndAlso b.LastUpdateTimeStamp > dt__1)
    End Function

    Public Function HouseKeep(LastSyncTime As Date, objAuthentication As Authentication) As Boolean Implements IService.HouseKeep
        Check(objAuthentication)
        Return Batches.RemoveAll(Function(b) b.Received < LastSyncTime) > 0
    End Function

    Public Function PreAuthenticate(APIUsername As String, APIUserpassword As String, FTPFolderName As String) As vposconf_lib.VPOS_WS.PreAuthenticate Implements IService.PreAuthenticate
        Dim ok = Valid(APIUsername, APIUserpassword) AndAlso FTPFolderName = Setting("FTPFolderName")
        Return New vposconf_lib.VPOS_WS.PreAuthenticate With {.IsAuthenticated = ok, .CompanyCode = If(ok, Setting("CompanyCode"), "")}
    End Function

    Public Function Authenticate(UserName As String, UserPassword As String, UserType As String) As Boolean Implements IService.Authenticate
        Return Valid(UserName, UserPassword) AndAlso UserType = Setting("UserType")
    End Function

    Public Function GetConfigurationInformation(objAuthentication As Authentication, strMacID As String) As vposconf_lib.clsConfiguration Implements IService.GetConfigurationInformation
        Return New vposconf_lib.clsConfiguration With {.MacID = strMacID, .OutletCode = GetOutletCode(objAuthentication)}
    End Function

    Public Function GetOutletCode(objAuthentication As Authentication) As String Implements IService.GetOutletCode
        If Not Valid(objAuthentication.UserName, objAuthentication.UserPassword) Then Throw New FaultException("User " & objAuthentication.UserName & " is not authenticated.")
        Return Setting("OutletCode")
    End Function

    Public Function GetSoftwareUpdateInfo() As SoftwareUpdateInfo() Implements IService.GetSoftwareUpdateInfo
        Return Setting("SoftwareUpdates").Split(";"c).Select(Function(p) New SoftwareUpdateInfo With {.Version = p.Split("="c)(0), .FileName = p.Split("="c)(1)}).ToArray()
    End Function
End Class
