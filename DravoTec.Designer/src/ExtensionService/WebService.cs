/*
 * A SOAP client proxy that calls a remote GetExtensionInfo operation, sending the time of the last
 * check and receiving an array of extension descriptions. WebService sends each request through
 * its SoapHttpClientProtocol base, either as one blocking call or as a Begin/End pair.
 * ExtensionInfo is the XML-serialized record that each element of the reply is read into.
 */
namespace DravoTec.Designer.ExtensionService {
    using System;
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.ComponentModel.ToolboxItem(false)]
    [System.Web.Services.WebServiceBindingAttribute(Name="WebServiceSoap", Namespace="http://tempuri.org/")]
    public class WebService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        public WebService() {
            // The endpoint is fixed at construction, and callers can assign Url afterwards to
            // target another server.
            this.Url = "http://localhost/webapplication3/webservice.asmx";
        }
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetExtensionInfo", RequestNamespace="http://tempuri.org/", ResponseNamespace="http://tempuri.org/", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        public ExtensionInfo[] GetExtensionInfo(System.DateTime lastCheck) {
            // Invoke wraps the single argument into the request, and the reply's first element
            // holds the decoded return value, which is cast back to the array type.
            object[] results = this.Invoke("GetExtensionInfo", new object[] {
                        lastCheck});
            return ((ExtensionInfo[])(results[0]));
        }
        
        public System.IAsyncResult BeginGetExtensionInfo(System.DateTime lastCheck, System.AsyncCallback callback, object asyncState) {
            return this.BeginInvoke("GetExtensionInfo", new object[] {
                        lastCheck}, callback, asyncState);
        }
        
        /// <summary>
        /// Must receive the IAsyncResult returned by BeginGetExtensionInfo; EndInvoke waits for the
        /// call to finish before the result is unpacked as in the blocking form.
        /// </summary>
        public ExtensionInfo[] EndGetExtensionInfo(System.IAsyncResult asyncResult) {
            object[] results = this.EndInvoke(asyncResult);
            return ((ExtensionInfo[])(results[0]));
        }
    }
    
    /// <summary>
    /// Public fields rather than properties, so XmlSerializer maps each one by name to an element
    /// of the response.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://tempuri.org/")]
    public class ExtensionInfo {
        
        public string name;
        
        public string description;
        
        public string assemblyName;
        
        public string className;
        
        public string moreUrl;
        
        public string uuCodedIcon;
        
        public bool newControl;
        
        public bool combinable;
    }
}
