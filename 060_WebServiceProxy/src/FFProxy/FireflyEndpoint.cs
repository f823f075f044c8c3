// The FireflyEndpoint service contract that FireflyEndpointClient implements, in the shape svcutil gives it
// (document/literal wrapped operations with message contracts, XmlSerializer format).
namespace WebServiceProxy.FFProxy
{
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://fireflyback.example/", ConfigurationName="WebServiceProxy.FFProxy.FireflyEndpoint")]
    public interface FireflyEndpoint
    {
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.isUpResponse isUp(WebServiceProxy.FFProxy.isUpRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.GetTranslationResponse GetTranslation(WebServiceProxy.FFProxy.GetTranslationRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.GetLanguagesResponse GetLanguages(WebServiceProxy.FFProxy.GetLanguagesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.LoginDesktopSSOUserFromAuthTokenResponse LoginDesktopSSOUserFromAuthToken(WebServiceProxy.FFProxy.LoginDesktopSSOUserFromAuthTokenRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.LoginDesktopSSOUserResponse LoginDesktopSSOUser(WebServiceProxy.FFProxy.LoginDesktopSSOUserRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.LoginSSOResponse LoginSSO(WebServiceProxy.FFProxy.LoginSSORequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.LoginResponse Login(WebServiceProxy.FFProxy.LoginRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.GoogleLoginResponse GoogleLogin(WebServiceProxy.FFProxy.GoogleLoginRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.LogoutResponse Logout(WebServiceProxy.FFProxy.LogoutRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.KeepSessionAliveResponse KeepSessionAlive(WebServiceProxy.FFProxy.KeepSessionAliveRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.LogClientUpdatesResponse LogClientUpdates(WebServiceProxy.FFProxy.LogClientUpdatesRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.LogDataPointsResponse LogDataPoints(WebServiceProxy.FFProxy.LogDataPointsRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.SaveClientBlobResponse SaveClientBlob(WebServiceProxy.FFProxy.SaveClientBlobRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.FindClientDataResponse FindClientData(WebServiceProxy.FFProxy.FindClientDataRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.FindClientBlobResponse FindClientBlob(WebServiceProxy.FFProxy.FindClientBlobRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.ValidateUserByMemberIdResponse ValidateUserByMemberId(WebServiceProxy.FFProxy.ValidateUserByMemberIdRequest request);
        
        [System.ServiceModel.OperationContractAttribute(Action="", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        WebServiceProxy.FFProxy.GetVoiceListResponse GetVoiceList(WebServiceProxy.FFProxy.GetVoiceListRequest request);
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    public interface FireflyEndpointChannel : WebServiceProxy.FFProxy.FireflyEndpoint, System.ServiceModel.IClientChannel
    {
    }
}
