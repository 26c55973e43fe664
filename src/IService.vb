
''' <summary>
''' Declares the client-side WCF contract for the VPOS_WS service, binding each method to the SOAP
''' Action and ReplyAction strings the service dispatches on. Every operation except
''' PreAuthenticate, Authenticate and GetSoftwareUpdateInfo takes an Authentication object, so
''' callers build one credential value and pass it through those calls. The six methods from
''' GetPermittedTableList through HouseKeep also declare a typed VPOSServiceException fault, letting
''' service-side errors reach the caller as that type. ConfigurationName must match the contract
''' name an endpoint names in configuration, or the channel cannot be built.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.ServiceModel.ServiceContractAttribute(ConfigurationName:="VPOS_WS.IService")>  _
Public Interface IService
    
    ''' <summary>
    ''' Action and ReplyAction must match the service's strings exactly; renaming the method does
    ''' not change what goes on the wire, but editing these strings would break dispatch.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetPermittedTableList", ReplyAction:="http://tempuri.org/IService/GetPermittedTableListResponse"),  _
     System.ServiceModel.FaultContractAttribute(GetType(vposconf_lib.VPOS_WS.VPOSServiceException), Action:="http://tempuri.org/IService/GetPermittedTableListVPOSServiceExceptionFault", Name:="VPOSServiceException", [Namespace]:="http://schemas.datacontract.org/2004/07/")>  _
    Function GetPermittedTableList(ByVal objAuthentication As vposconf_lib.VPOS_WS.Authentication) As String
    
    ''' <summary>
    ''' The fault contract's Name and Namespace must match the service's fault detail, or the
    ''' VPOSServiceException detail cannot be read into this type.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/ProcessMaintenanceData", ReplyAction:="http://tempuri.org/IService/ProcessMaintenanceDataResponse"),  _
     System.ServiceModel.FaultContractAttribute(GetType(vposconf_lib.VPOS_WS.VPOSServiceException), Action:="http://tempuri.org/IService/ProcessMaintenanceDataVPOSServiceExceptionFault", Name:="VPOSServiceException", [Namespace]:="http://schemas.datacontract.org/2004/07/")>  _
    Function ProcessMaintenanceData(ByVal MaintenanceVersion As Integer, ByVal CompanyCode As String, ByVal LastUpdateTimeStamp As Date, ByVal objAuthentication As vposconf_lib.VPOS_WS.Authentication) As Integer
    
    ''' <summary>
    ''' Has the same shape as ProcessLiveTransactionData, and the two differ only by Action, so the
    ''' Action string alone decides which server operation runs.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/ProcessTransactionData", ReplyAction:="http://tempuri.org/IService/ProcessTransactionDataResponse"),  _
     System.ServiceModel.FaultContractAttribute(GetType(vposconf_lib.VPOS_WS.VPOSServiceException), Action:="http://tempuri.org/IService/ProcessTransactionDataVPOSServiceExceptionFault", Name:="VPOSServiceException", [Namespace]:="http://schemas.datacontract.org/2004/07/")>  _
    Function ProcessTransactionData(ByVal FileVersion As String, ByVal CompanyCode As String, ByVal objAuthentication As vposconf_lib.VPOS_WS.Authentication) As Integer
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/ProcessLiveTransactionData", ReplyAction:="http://tempuri.org/IService/ProcessLiveTransactionDataResponse"),  _
     System.ServiceModel.FaultContractAttribute(GetType(vposconf_lib.VPOS_WS.VPOSServiceException), Action:="http://tempuri.org/IService/ProcessLiveTransactionDataVPOSServiceExceptionFault", Name:="VPOSServiceException", [Namespace]:="http://schemas.datacontract.org/2004/07/")>  _
    Function ProcessLiveTransactionData(ByVal FileVersion As String, ByVal CompanyCode As String, ByVal objAuthentication As vposconf_lib.VPOS_WS.Authentication) As Integer
    
    ''' <summary>
    ''' The fault Action is split only to keep the line short; the &amp; joins the two pieces back
    ''' into one string ending in "Fault".
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetOutletsMaintenanceUpdates", ReplyAction:="http://tempuri.org/IService/GetOutletsMaintenanceUpdatesResponse"),  _
     System.ServiceModel.FaultContractAttribute(GetType(vposconf_lib.VPOS_WS.VPOSServiceException), Action:="http://tempuri.org/IService/GetOutletsMaintenanceUpdatesVPOSServiceExceptionFa"& _ 
        "ult", Name:="VPOSServiceException", [Namespace]:="http://schemas.datacontract.org/2004/07/")>  _
    Function GetOutletsMaintenanceUpdates(ByVal dt__1 As Date, ByVal CompanyCode As String, ByVal objAuthentication As vposconf_lib.VPOS_WS.Authentication) As Boolean
    
    ''' <summary>
    ''' HouseKeep carries a typed fault contract like the operations above it.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/HouseKeep", ReplyAction:="http://tempuri.org/IService/HouseKeepResponse"),  _
     System.ServiceModel.FaultContractAttribute(GetType(vposconf_lib.VPOS_WS.VPOSServiceException), Action:="http://tempuri.org/IService/HouseKeepVPOSServiceExceptionFault", Name:="VPOSServiceException", [Namespace]:="http://schemas.datacontract.org/2004/07/")>  _
    Function HouseKeep(ByVal LastSyncTime As Date, ByVal objAuthentication As vposconf_lib.VPOS_WS.Authentication) As Boolean
    
    ''' <summary>
    ''' Takes API credentials and a folder name instead of an Authentication object and returns a
    ''' PreAuthenticate result; with no fault contract, a service error does not arrive as the typed
    ''' VPOSServiceException.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/PreAuthenticate", ReplyAction:="http://tempuri.org/IService/PreAuthenticateResponse")>  _
    Function PreAuthenticate(ByVal APIUsername As String, ByVal APIUserpassword As String, ByVal FTPFolderName As String) As vposconf_lib.VPOS_WS.PreAuthenticate
    
    ''' <summary>
    ''' Returns only a Boolean, so a caller learns whether the check passed but gets no detail on
    ''' why it failed.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/Authenticate", ReplyAction:="http://tempuri.org/IService/AuthenticateResponse")>  _
    Function Authenticate(ByVal UserName As String, ByVal UserPassword As String, ByVal UserType As String) As Boolean
    
    ''' <summary>
    ''' Besides the Authentication object it takes a MAC identifier string, and it returns
    ''' vposconf_lib.clsConfiguration, which sits outside the VPOS_WS namespace.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetConfigurationInformation", ReplyAction:="http://tempuri.org/IService/GetConfigurationInformationResponse")>  _
    Function GetConfigurationInformation(ByVal objAuthentication As vposconf_lib.VPOS_WS.Authentication, ByVal strMacID As String) As vposconf_lib.clsConfiguration
    
    ''' <summary>
    ''' Needs only the Authentication object and returns the outlet code as a string, with no typed
    ''' fault declared.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetOutletCode", ReplyAction:="http://tempuri.org/IService/GetOutletCodeResponse")>  _
    Function GetOutletCode(ByVal objAuthentication As vposconf_lib.VPOS_WS.Authentication) As String
    
    ''' <summary>
    ''' Takes no arguments and no authentication, and returns an array of SoftwareUpdateInfo.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetSoftwareUpdateInfo", ReplyAction:="http://tempuri.org/IService/GetSoftwareUpdateInfoResponse")>  _
    Function GetSoftwareUpdateInfo() As vposconf_lib.VPOS_WS.SoftwareUpdateInfo()
End Interface
