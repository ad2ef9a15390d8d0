' Declares the WCF service contract for three remote calls: one sends a request object, one sends
' two strings, and one sends eight scalar values and gets back a single String.
Option Strict On
Option Explicit On

Imports System

Namespace srv_lic
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srv_lic.ISmartLicService")>  _
    Public Interface ISmartLicService
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISmartLicService/GetLicData", ReplyAction:="http://tempuri.org/ISmartLicService/GetLicDataResponse")>  _
        Function GetLicData(ByVal zahtjev As SmartOffice.srv_lic.Lic_Podaci_zahtjev) As SmartOffice.srv_lic.Lic_Podaci_rezultat
        
        ''' <summary>
        ''' Aplikacija and Verzija go out as plain strings, so any formatting rule for them is
        ''' enforced only by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISmartLicService/GetUpdData", ReplyAction:="http://tempuri.org/ISmartLicService/GetUpdDataResponse")>  _
        Function GetUpdData(ByVal Aplikacija As String, ByVal Verzija As String) As SmartOffice.srv_lic.Upd_Podaci_rezultati
        
        ''' <summary>
        ''' WCF names each message element after its parameter, so renaming a parameter here changes
        ''' the request the service receives, even though the Decimal, Integer, String and Date
        ''' types stay the same.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISmartLicService/Check_Limit", ReplyAction:="http://tempuri.org/ISmartLicService/Check_LimitResponse")>  _
        Function Check_Limit(ByVal iznos_konzumacije As Decimal, ByVal broj_dana_provjere As Integer, ByVal limit As Decimal, ByVal oib As String, ByVal card_id As String, ByVal fisk_date As Date, ByVal operator_id As Integer, ByVal samo_provjera As Integer) As String
    End Interface
    
End Namespace
