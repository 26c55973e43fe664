''' <summary>
''' Command-line client that calls eleven service operations in a fixed order and prints each
''' answer, using the client endpoint configured as VPOS_WS. Its arguments are user name, password,
''' FTP folder name, MAC ID and user type, and the company code that PreAuthenticate returns is
''' passed to the later data calls.
''' </summary>
Module Example
    Sub Main(args As String())
        Dim service = New ChannelFactory(Of IService)("VPOS_WS").CreateChannel()
        ' Fewer than five arguments throw IndexOutOfRangeException, here or at args(4) below, and
        ' the Catch does not handle it.
        Dim auth As New Authentication With {.UserName = args(0), .UserPassword = args(1)}
        Try
            Console.WriteLine("Authenticate: " & service.Authenticate(args(0), args(1), args(4)))
            Dim pre = service.PreAuthenticate(args(0), args(1), args(2))
            Console.WriteLine("PreAuthenticate: " & pre.IsAuthenticated & " " & pre.CompanyCode)
            Console.WriteLine("GetPermittedTableList: " & service.GetPermittedTableList(auth))
            Console.WriteLine("ProcessMaintenanceData: " & service.ProcessMaintenanceData(1, pre.CompanyCode, Date.Now, auth))
            Console.WriteLine("ProcessTransactionData: " & service.ProcessTransactionData("1", pre.CompanyCode, auth))
            Console.WriteLine("ProcessLiveTransactionData: " & service.ProcessLiveTransactionData("1", pre.CompanyCode, auth))
            Console.WriteLine("GetOutletsMaintenanceUpdates: " & service.GetOutletsMaintenanceUpdates(Date.Today, pre.CompanyCode, auth))
            Console.WriteLine("HouseKeep: " & service.HouseKeep(Date.Today, auth))
            Console.WriteLine("GetConfigurationInformation: " & service.GetConfigurationInformation(auth, args(3)).MacID)
            Console.WriteLine("GetOutletCode: " & service.GetOutletCode(auth))
            For Each update In service.GetSoftwareUpdateInfo()
                Console.WriteLine("GetSoftwareUpdateInfo: " & update.Version & " " & update.FileName)
            Next
        Catch ex As FaultException(Of VPOSServiceException)
            ' Only faults that carry a VPOSServiceException detail land here, and the first one
            ' skips all remaining calls.
            Console.WriteLine("VPOSServiceException: " & ex.Detail.Message)
        End Try
    End Sub
End Module
