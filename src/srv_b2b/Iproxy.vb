' Declares the WCF service contract through which a client channel or generated proxy calls five
' remote operations, passing request objects or plain strings and receiving arrays, Booleans or an
' Integer. The interface holds no state and declares no order between calls; how the operations
' relate is decided by the remote service.
Option Strict On
Option Explicit On

Imports System

Namespace srv_b2b
    
    ''' <summary>
    ''' ConfigurationName "srv_b2b.Iproxy" is what a client endpoint's contract attribute in the
    ''' application configuration must name for WCF to bind this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srv_b2b.Iproxy")>  _
    Public Interface Iproxy
        
        ''' <summary>
        ''' Each Action and ReplyAction must match the service's strings exactly, or the service
        ''' cannot dispatch the request and the reply is rejected.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Iproxy/dohvatiGlave", ReplyAction:="http://tempuri.org/Iproxy/dohvatiGlaveResponse")>  _
        Function dohvatiGlave(ByVal ulaz As SmartOffice.srv_b2b.UlazGlava) As SmartOffice.srv_b2b.Glava()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Iproxy/provjeriGlave", ReplyAction:="http://tempuri.org/Iproxy/provjeriGlaveResponse")>  _
        Function provjeriGlave(ByVal oib As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Iproxy/updateGlave", ReplyAction:="http://tempuri.org/Iproxy/updateGlaveResponse")>  _
        Function updateGlave(ByVal ulaz As SmartOffice.srv_b2b.UlazUpdate) As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Iproxy/dohvatiStavke", ReplyAction:="http://tempuri.org/Iproxy/dohvatiStavkeResponse")>  _
        Function dohvatiStavke(ByVal ulaz As SmartOffice.srv_b2b.UlazStavka) As SmartOffice.srv_b2b.Stavka()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Iproxy/Check_B2B", ReplyAction:="http://tempuri.org/Iproxy/Check_B2BResponse")>  _
        Function Check_B2B(ByVal oib As String) As Boolean
    End Interface
    
End Namespace
