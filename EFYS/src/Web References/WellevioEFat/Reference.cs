namespace EFYS.WellevioEFat
{
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Schema;
    using System.Xml.Serialization;

    /// <summary>
    /// Proxy for the e-invoice connector service: user lookup, sending a document and its
    /// outgoing status. Only the operations EFatura calls.
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name = "connectorServiceSoapBinding", Namespace = "http://connector.efatura/")]
    public partial class connectorService : System.Web.Services.Protocols.SoapHttpClientProtocol
    {
        /// <remarks/>
        public connectorService()
        {
            // The endpoint is the application's appSettings key, so it can change without rebuilding;
            // without it the production service is used. The .config file is opened directly: under
            // Mono, building a web-service client in a second AppDomain empties ConfigurationManager.AppSettings.
            var ayar = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
                .AppSettings.Settings["EFYS_WellevioEFat_connectorService"];
            this.Url = ayar != null ? ayar.Value : "https://efatura.wellevio.com/connector/connectorService";
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace = "http://connector.efatura/", ResponseNamespace = "http://connector.efatura/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public eFaturaKullanici[] efaturaKullaniciBilgisi([System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] string vergiTcKimlikNo)
        {
            // An unregistered number comes back as an empty array, not as a fault.
            object[] results = this.Invoke("efaturaKullaniciBilgisi", new object[] { vergiTcKimlikNo });
            return ((eFaturaKullanici[])(results[0])) ?? new eFaturaKullanici[0];
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace = "http://connector.efatura/", ResponseNamespace = "http://connector.efatura/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string belgeGonder([System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] string vergiTcKimlikNo, [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] string belgeTuru, [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] string belgeNo, [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "base64Binary")] byte[] veri, [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] string belgeHash, [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] string mimeType, [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] string belgeVersiyon)
        {
            // The document travels as base64; the answer is the Oid the service files it under.
            object[] results = this.Invoke("belgeGonder", new object[] { vergiTcKimlikNo, belgeTuru, belgeNo, veri, belgeHash, mimeType, belgeVersiyon });
            return ((string)(results[0]));
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace = "http://connector.efatura/", ResponseNamespace = "http://connector.efatura/", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Wrapped)]
        [return: System.Xml.Serialization.XmlElementAttribute("return", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public gidenBelgeDurum gidenBelgeDurumSorgula([System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] string vergiTcKimlikNo, [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)] string belgeOid)
        {
            object[] results = this.Invoke("gidenBelgeDurumSorgula", new object[] { vergiTcKimlikNo, belgeOid });
            return ((gidenBelgeDurum)(results[0]));
        }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://connector.efatura/")]
    public partial class eFaturaKullanici
    {
        /// <summary>The user's mailbox label (urn:mail:...gb@ / ...pk@).</summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string etiket { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://connector.efatura/")]
    public partial class gidenBelgeDurum
    {
        /// <summary>1 while the document is being processed.</summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public int durum { get; set; }

        /// <summary>The receiver's answer state.</summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public int yanitDurumu { get; set; }

        /// <summary>The document number given once processed; empty when refused.</summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string belgeNo { get; set; }

        /// <summary>Why the document was refused.</summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string aciklama { get; set; }
    }
}
