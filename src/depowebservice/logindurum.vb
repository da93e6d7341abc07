' Defines the logindurum SOAP header in the depowebservice namespace, which is serialized as XML
' alongside web service calls. It carries login data (Username, Password, Sifre), a login-state
' flag, the merkezsql connection settings and bil_anakartseri. Each property only reads or writes
' its backing field, with no checks or conversion. AnyAttr collects XML attributes on the header
' element that match no property. With Option Strict Off, implicit narrowing conversions compile
' in this file.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace depowebservice
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members, and the Xml attributes fix
    ''' the element name and namespace under which the header is serialized and read.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=False)>  _
    Public Class logindurum
        Inherits System.Web.Services.Protocols.SoapHeader
        
        Private usernameField As String
        
        Private passwordField As String
        
        ''' <summary>
        ''' Defaults to False until the setter or deserialization assigns it.
        ''' </summary>
        Private giris_durumField As Boolean
        
        Private merkezsqlField As String
        
        Private merkezsql_kulladiField As String
        
        Private merkezsql_sifreField As String
        
        Private merkezsql_veritabanField As String
        
        Private sifreField As String
        
        Private bil_anakartseriField As String
        
        ''' <summary>
        ''' Stays Nothing until the serializer or a caller assigns an array.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Username, Password and Sifre are three separate fields, so setting one never changes the
        ''' others.
        ''' </summary>
        Public Property Username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property giris_durum() As Boolean
            Get
                Return Me.giris_durumField
            End Get
            Set
                Me.giris_durumField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The four merkezsql properties are independent strings, and any of them may be Nothing
        ''' when the header omits it.
        ''' </summary>
        Public Property merkezsql() As String
            Get
                Return Me.merkezsqlField
            End Get
            Set
                Me.merkezsqlField = value
            End Set
        End Property
        
        Public Property merkezsql_kulladi() As String
            Get
                Return Me.merkezsql_kulladiField
            End Get
            Set
                Me.merkezsql_kulladiField = value
            End Set
        End Property
        
        Public Property merkezsql_sifre() As String
            Get
                Return Me.merkezsql_sifreField
            End Get
            Set
                Me.merkezsql_sifreField = value
            End Set
        End Property
        
        Public Property merkezsql_veritaban() As String
            Get
                Return Me.merkezsql_veritabanField
            End Get
            Set
                Me.merkezsql_veritabanField = value
            End Set
        End Property
        
        Public Property Sifre() As String
            Get
                Return Me.sifreField
            End Get
            Set
                Me.sifreField = value
            End Set
        End Property
        
        Public Property bil_anakartseri() As String
            Get
                Return Me.bil_anakartseriField
            End Get
            Set
                Me.bil_anakartseriField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlAnyAttribute sends attributes with no matching property into this array on
        ''' deserialization and writes them back when serializing, so they are kept rather than
        ''' dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class
End Namespace
