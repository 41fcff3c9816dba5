Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ServiceNordeRen

    ''' <summary>
    ''' Client of the LCF web service, which compiles a .bnf grammar into its .lcf. The service's
    ''' address comes from My.Settings.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The address is read from the application settings at each construction, so a changed
        ''' setting reaches only instances built afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Url = Global.nordeRen.My.MySettings.Default.nordeRen_ServiceNordeRen_Service
        End Sub

        ''' <summary>
        ''' Document/literal, wrapped: the call goes out as a GetLCF element in the tempuri.org
        ''' namespace, and both byte arrays travel as base64 text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLCF", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLCF(ByVal language As String, ByVal fileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal buffer() As Byte) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Invoke blocks until the SOAP reply arrives; a SOAP fault or a network failure comes
            ' back as an exception, not as Nothing.
            Dim results() As Object = Me.Invoke("GetLCF", New Object() {language, fileName, buffer})
            ' The first result is the GetLCF return value, already decoded from base64 into bytes.
            Return CType(results(0), Byte())
        End Function
    End Class
End Namespace
