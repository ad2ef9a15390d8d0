Imports System
Imports System.Xml.Serialization


Namespace ePoreznaSheme
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://e-porezna.porezna-uprava.hr/sheme/TemeljniTipovi/v2-1")>  _
    Public Enum tTip
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("Elektronički obrazac")>  _
         Elektroničkiobrazac
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://e-porezna.porezna-uprava.hr/sheme/TemeljniTipovi/v2-1")>  _
    Public Enum tJezik
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("hr-HR")>  _
         hrHR
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://e-porezna.porezna-uprava.hr/sheme/TemeljniTipovi/v2-1")>  _
    Public Enum tFormat
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("text/xml")>  _
         textxml
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://e-porezna.porezna-uprava.hr/sheme/zahtjevi/ObrazacPPMIPO/v1-0", IncludeInSchema:=false)>  _
    Public Enum ItemsChoiceType
        
        '''<remarks/>
        Ime
        
        '''<remarks/>
        Naziv
        
        '''<remarks/>
        Prezime
    End Enum
    
End Namespace
