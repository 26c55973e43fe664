''' <summary>
''' Runs each service operation end to end over HTTP against the host started from the stub service
''' module. Credentials, company code and expected answers come from the same appSettings the host
''' answers from, and the shared Host field opens that host only once for all tests.
''' </summary>
Public Class ServiceTests
    Private Shared ReadOnly Host As ServiceHost = Start()
    Private ReadOnly Service As IService = New ChannelFactory(Of IService)(New BasicHttpBinding(), Setting("Address")).CreateChannel()
    Private ReadOnly Auth As New Authentication With {.UserName = Setting("UserName"), .UserPassword = Setting("UserPassword")}
    Private ReadOnly Company As String = Setting("CompanyCode")

    <Fact> Sub GetPermittedTableList()
        Assert.Equal(Setting("PermittedTables"), Service.GetPermittedTableList(Auth))
    End Sub

    <Fact> Sub ProcessMaintenanceData()
        ' Only the difference between two back-to-back calls is checked, for example 3 then 4, so
        ' batches left behind by earlier tests do not matter.
        Assert.Equal(Service.ProcessMaintenanceData(1, Company, Date.Now, Auth) + 1, Service.ProcessMaintenanceData(1, Company, Date.Now, Auth))
    End Sub

    <Fact> Sub ProcessTransactionData()
        Assert.Equal(Service.ProcessTransactionData("1", Company, Auth) + 1, Service.ProcessTransactionData("1", Company, Auth))
    End Sub

    <Fact> Sub ProcessLiveTransactionData()
        Assert.Equal(Service.ProcessLiveTransactionData("1", Company, Auth) + 1, Service.ProcessLiveTransactionData("1", Company, Auth))
    End Sub

    <Fact> Sub GetOutletsMaintenanceUpdates()
        ' A batch stamped now is later than the cutoff of one minute ago, so it should count as an
        ' update.
        Service.ProcessMaintenanceData(1, Company, Date.Now, Auth)
        Assert.True(Service.GetOutletsMaintenanceUpdates(Date.Now.AddMinutes(-1), Company, Auth))
    End Sub

    <Fact> Sub HouseKeep()
        ' Records a batch first, so that a cutoff one minute ahead has something older than it to
        ' remove.
        Service.ProcessTransactionData("1", Company, Auth)
        Assert.True(Service.HouseKeep(Date.Now.AddMinutes(1), Auth))
    End Sub

    <Fact> Sub PreAuthenticate()
        Dim answer = Service.PreAuthenticate(Auth.UserName, Auth.UserPassword, Setting("FTPFolderName"))
        Assert.True(answer.IsAuthenticated)
        Assert.Equal(Company, answer.CompanyCode)
    End Sub

    <Fact> Sub Authenticate()
        Assert.True(Service.Authenticate(Auth.UserName, Auth.UserPassword, Setting("UserType")))
    End Sub

    <Fact> Sub GetConfigurationInformation()
        Assert.Equal("A1", Service.GetConfigurationInformation(Auth, "A1").MacID)
    End Sub

    <Fact> Sub GetOutletCode()
        Assert.Equal(Setting("OutletCode"), Service.GetOutletCode(Auth))
    End Sub

    <Fact> Sub GetSoftwareUpdateInfo()
        ' Each entry is rejoined as Version=FileName with semicolons between entries and must
        ' rebuild the raw setting, so the setting has to be written in that form.
        Assert.Equal(Setting("SoftwareUpdates"), String.Join(";", Service.GetSoftwareUpdateInfo().Select(Function(u) u.Version & "=" & u.FileName)))
    End Sub

    <Fact> Sub WrongPasswordFaults()
        Dim wrong As New Authentication With {.UserName = Auth.UserName, .UserPassword = "wrong"}
        Dim typed = Assert.Throws(Of FaultException(Of VPOSServiceException))(Sub() Service.HouseKeep(Date.Now, wrong))
        Assert.Equal("User " & Auth.UserName & " is not authenticated.", typed.Detail.Message)
        ' xUnit's Assert.Throws matches the exact type, so GetOutletCode must fault with a plain
        ' FaultException and not the typed one that HouseKeep raises.
        Assert.Throws(Of FaultException)(Sub() Service.GetOutletCode(wrong))
    End Sub
End Class
