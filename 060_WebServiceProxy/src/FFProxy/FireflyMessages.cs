// The request and response message contracts of the FireflyEndpoint operations, in the shape svcutil gives them.
namespace WebServiceProxy.FFProxy
{
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="isUp", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class isUpRequest
    {
        
        public isUpRequest()
        {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="isUpResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class isUpResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public bool @return;
        
        public isUpResponse()
        {
        }
        
        public isUpResponse(bool @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetTranslation", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class GetTranslationRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.translateRequestBean TranslateRequestBean;
        
        public GetTranslationRequest()
        {
        }
        
        public GetTranslationRequest(WebServiceProxy.FFProxy.translateRequestBean TranslateRequestBean)
        {
            this.TranslateRequestBean = TranslateRequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetTranslationResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class GetTranslationResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.translateResponseBean @return;
        
        public GetTranslationResponse()
        {
        }
        
        public GetTranslationResponse(WebServiceProxy.FFProxy.translateResponseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetLanguages", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class GetLanguagesRequest
    {
        
        public GetLanguagesRequest()
        {
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetLanguagesResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class GetLanguagesResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.languageResponseBean @return;
        
        public GetLanguagesResponse()
        {
        }
        
        public GetLanguagesResponse(WebServiceProxy.FFProxy.languageResponseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LoginDesktopSSOUserFromAuthToken", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LoginDesktopSSOUserFromAuthTokenRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.loginDesktopSSORequestBean LoginDesktopSSORequestBean;
        
        public LoginDesktopSSOUserFromAuthTokenRequest()
        {
        }
        
        public LoginDesktopSSOUserFromAuthTokenRequest(WebServiceProxy.FFProxy.loginDesktopSSORequestBean LoginDesktopSSORequestBean)
        {
            this.LoginDesktopSSORequestBean = LoginDesktopSSORequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LoginDesktopSSOUserFromAuthTokenResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LoginDesktopSSOUserFromAuthTokenResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.loginResponseBean @return;
        
        public LoginDesktopSSOUserFromAuthTokenResponse()
        {
        }
        
        public LoginDesktopSSOUserFromAuthTokenResponse(WebServiceProxy.FFProxy.loginResponseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LoginDesktopSSOUser", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LoginDesktopSSOUserRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.loginDesktopSSORequestBean LoginDesktopSSORequestBean;
        
        public LoginDesktopSSOUserRequest()
        {
        }
        
        public LoginDesktopSSOUserRequest(WebServiceProxy.FFProxy.loginDesktopSSORequestBean LoginDesktopSSORequestBean)
        {
            this.LoginDesktopSSORequestBean = LoginDesktopSSORequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LoginDesktopSSOUserResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LoginDesktopSSOUserResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.loginResponseBean @return;
        
        public LoginDesktopSSOUserResponse()
        {
        }
        
        public LoginDesktopSSOUserResponse(WebServiceProxy.FFProxy.loginResponseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LoginSSO", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LoginSSORequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.loginSSORequestBean LoginSSORequestBean;
        
        public LoginSSORequest()
        {
        }
        
        public LoginSSORequest(WebServiceProxy.FFProxy.loginSSORequestBean LoginSSORequestBean)
        {
            this.LoginSSORequestBean = LoginSSORequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LoginSSOResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LoginSSOResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.loginResponseBean @return;
        
        public LoginSSOResponse()
        {
        }
        
        public LoginSSOResponse(WebServiceProxy.FFProxy.loginResponseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="Login", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LoginRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.loginRequestBean LoginRequestBean;
        
        public LoginRequest()
        {
        }
        
        public LoginRequest(WebServiceProxy.FFProxy.loginRequestBean LoginRequestBean)
        {
            this.LoginRequestBean = LoginRequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LoginResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LoginResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.loginResponseBean @return;
        
        public LoginResponse()
        {
        }
        
        public LoginResponse(WebServiceProxy.FFProxy.loginResponseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GoogleLogin", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class GoogleLoginRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.loginRequestBean LoginRequestBean;
        
        public GoogleLoginRequest()
        {
        }
        
        public GoogleLoginRequest(WebServiceProxy.FFProxy.loginRequestBean LoginRequestBean)
        {
            this.LoginRequestBean = LoginRequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GoogleLoginResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class GoogleLoginResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.loginResponseBean @return;
        
        public GoogleLoginResponse()
        {
        }
        
        public GoogleLoginResponse(WebServiceProxy.FFProxy.loginResponseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="Logout", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LogoutRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.requestBean RequestBean;
        
        public LogoutRequest()
        {
        }
        
        public LogoutRequest(WebServiceProxy.FFProxy.requestBean RequestBean)
        {
            this.RequestBean = RequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LogoutResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LogoutResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.responseBean @return;
        
        public LogoutResponse()
        {
        }
        
        public LogoutResponse(WebServiceProxy.FFProxy.responseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="KeepSessionAlive", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class KeepSessionAliveRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.requestBean RequestBean;
        
        public KeepSessionAliveRequest()
        {
        }
        
        public KeepSessionAliveRequest(WebServiceProxy.FFProxy.requestBean RequestBean)
        {
            this.RequestBean = RequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="KeepSessionAliveResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class KeepSessionAliveResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.responseBean @return;
        
        public KeepSessionAliveResponse()
        {
        }
        
        public KeepSessionAliveResponse(WebServiceProxy.FFProxy.responseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LogClientUpdates", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LogClientUpdatesRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.logClientUpdateRequestBean LogClientUpdateRequestBean;
        
        public LogClientUpdatesRequest()
        {
        }
        
        public LogClientUpdatesRequest(WebServiceProxy.FFProxy.logClientUpdateRequestBean LogClientUpdateRequestBean)
        {
            this.LogClientUpdateRequestBean = LogClientUpdateRequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LogClientUpdatesResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LogClientUpdatesResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.responseBean @return;
        
        public LogClientUpdatesResponse()
        {
        }
        
        public LogClientUpdatesResponse(WebServiceProxy.FFProxy.responseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LogDataPoints", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LogDataPointsRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.logDataPointRequestBean LogDataPointRequestBean;
        
        public LogDataPointsRequest()
        {
        }
        
        public LogDataPointsRequest(WebServiceProxy.FFProxy.logDataPointRequestBean LogDataPointRequestBean)
        {
            this.LogDataPointRequestBean = LogDataPointRequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="LogDataPointsResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class LogDataPointsResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.responseBean @return;
        
        public LogDataPointsResponse()
        {
        }
        
        public LogDataPointsResponse(WebServiceProxy.FFProxy.responseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="SaveClientBlob", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class SaveClientBlobRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.saveClientBlobRequestBean SaveClientBlobRequestBean;
        
        public SaveClientBlobRequest()
        {
        }
        
        public SaveClientBlobRequest(WebServiceProxy.FFProxy.saveClientBlobRequestBean SaveClientBlobRequestBean)
        {
            this.SaveClientBlobRequestBean = SaveClientBlobRequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="SaveClientBlobResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class SaveClientBlobResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.responseBean @return;
        
        public SaveClientBlobResponse()
        {
        }
        
        public SaveClientBlobResponse(WebServiceProxy.FFProxy.responseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="FindClientData", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class FindClientDataRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.findClientDataRequestBean FindClientDataRequestBean;
        
        public FindClientDataRequest()
        {
        }
        
        public FindClientDataRequest(WebServiceProxy.FFProxy.findClientDataRequestBean FindClientDataRequestBean)
        {
            this.FindClientDataRequestBean = FindClientDataRequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="FindClientDataResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class FindClientDataResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.findClientDataResponseBean @return;
        
        public FindClientDataResponse()
        {
        }
        
        public FindClientDataResponse(WebServiceProxy.FFProxy.findClientDataResponseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="FindClientBlob", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class FindClientBlobRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.findClientBlobRequestBean FindClientBlobRequestBean;
        
        public FindClientBlobRequest()
        {
        }
        
        public FindClientBlobRequest(WebServiceProxy.FFProxy.findClientBlobRequestBean FindClientBlobRequestBean)
        {
            this.FindClientBlobRequestBean = FindClientBlobRequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="FindClientBlobResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class FindClientBlobResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.findClientBlobResponseBean @return;
        
        public FindClientBlobResponse()
        {
        }
        
        public FindClientBlobResponse(WebServiceProxy.FFProxy.findClientBlobResponseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ValidateUserByMemberId", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class ValidateUserByMemberIdRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.userValidationRequestBean UserValidationRequestBean;
        
        public ValidateUserByMemberIdRequest()
        {
        }
        
        public ValidateUserByMemberIdRequest(WebServiceProxy.FFProxy.userValidationRequestBean UserValidationRequestBean)
        {
            this.UserValidationRequestBean = UserValidationRequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="ValidateUserByMemberIdResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class ValidateUserByMemberIdResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.responseBean @return;
        
        public ValidateUserByMemberIdResponse()
        {
        }
        
        public ValidateUserByMemberIdResponse(WebServiceProxy.FFProxy.responseBean @return)
        {
            this.@return = @return;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetVoiceList", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class GetVoiceListRequest
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.voiceDataRequestBean VoiceDataRequestBean;
        
        public GetVoiceListRequest()
        {
        }
        
        public GetVoiceListRequest(WebServiceProxy.FFProxy.voiceDataRequestBean VoiceDataRequestBean)
        {
            this.VoiceDataRequestBean = VoiceDataRequestBean;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    [System.ServiceModel.MessageContractAttribute(WrapperName="GetVoiceListResponse", WrapperNamespace="http://fireflyback.example/", IsWrapped=true)]
    public partial class GetVoiceListResponse
    {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Namespace="", Order=0)]
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public WebServiceProxy.FFProxy.voiceDataResponseBean @return;
        
        public GetVoiceListResponse()
        {
        }
        
        public GetVoiceListResponse(WebServiceProxy.FFProxy.voiceDataResponseBean @return)
        {
            this.@return = @return;
        }
    }
}
