' Describes one document type for XmlSerializer as a nullable numeric ID plus name, URL, icon and
' GUID text. Each property only stores or returns its field, with no check on the URL's form or
' the GUID's format.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen

    ''' <summary>
    ''' XmlTypeAttribute puts this type's elements in the namespace it names, which both sides must
    ''' share for a read to match them, and SerializableAttribute lets runtime serialization copy
    ''' the fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class DocumentTypeInfo

        Private documentTypeIDField As System.Nullable(Of Integer)

        Private nameField As String

        Private uRLField As String

        Private iconField As String

        Private gUIDField As String

        ''' <summary>
        ''' Because of IsNullable, a Nothing ID is written as an element marked xsi:nil rather than
        ''' left out, and a received nil reads back as Nothing, so "no ID" stays distinct from 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property DocumentTypeID() As System.Nullable(Of Integer)
            Get
                Return Me.documentTypeIDField
            End Get
            Set
                Me.documentTypeIDField = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property URL() As String
            Get
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property

        Public Property Icon() As String
            Get
                Return Me.iconField
            End Get
            Set
                Me.iconField = value
            End Set
        End Property

        Public Property GUID() As String
            Get
                Return Me.gUIDField
            End Get
            Set
                Me.gUIDField = value
            End Set
        End Property
    End Class
End Namespace
