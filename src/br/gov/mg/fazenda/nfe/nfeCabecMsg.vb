Option Strict Off
Option Explicit On

Namespace br.gov.mg.fazenda.nfe
    
    ''' <summary>
    ''' The nfeCabecMsg SOAP header of NfeRetRecepcao2: the state code and the version of the data
    ''' in the message body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.portalfiscal.inf.br/nfe/wsdl/NfeRetRecepcao2", IsNullable:=false)>  _
    Partial Public Class nfeCabecMsg
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Backing store for cUF. Because it is held as a String, a code with leading zeros is
        ''' serialized exactly as set, and Nothing leaves the element out of the header.
        ''' </summary>
        Private cUFField As String
        
        ''' <summary>
        ''' Backing store for versaoDados. It has no default, so it stays Nothing, and is omitted
        ''' when serialized, until a caller sets it.
        ''' </summary>
        Private versaoDadosField As String
        
        '''<remarks/>
        Public Property cUF() As String
            Get
                Return Me.cUFField
            End Get
            Set
                ' The value is stored with no validation or trimming, so the caller must supply
                ' the exact text the service expects.
                Me.cUFField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property versaoDados() As String
            Get
                Return Me.versaoDadosField
            End Get
            Set
                ' The version text is also stored unchecked and travels in the SOAP header,
                ' separately from the message body.
                Me.versaoDadosField = value
            End Set
        End Property
    End Class
End Namespace
