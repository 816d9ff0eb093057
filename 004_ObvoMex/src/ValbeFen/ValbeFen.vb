' Defines the data classes sent to and returned from XML web-service calls. Requests carry ids,
' type strings and flags out, and responses carry results back. Each class keeps every value in a
' private backing field behind a read/write property, with no validation or conversion, so
' XmlSerializer writes exactly what a caller assigned. Every class is marked with the same XML
' type namespace and takes its XML type name from the class name, so renaming a class or property
' changes the wire format. The only inheritance is the abstract Image deriving from this
' namespace's own MarshalByRefObject, linked for serialization by XmlInclude.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace ValbeFen

''' <summary>
''' Response entry for one compliance form: an Integer Id with Name and Icon text. The Serializable
''' attribute lets runtime serializers copy the private fields, while the XmlType attribute places
''' the type in the shared namespace and leaves its name as the class name.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class ComplianceFormsResponseClass
    Inherits Object
    
    ''' <summary>
    ''' An Integer defaults to 0, and XmlSerializer always writes value-type properties, so an Id
    ''' that was never set goes out as 0 and cannot be told apart from a real 0 by this class.
    ''' </summary>
    Private idField As Integer
    
    ''' <summary>
    ''' Binary serialization through the Serializable attribute records these private field names,
    ''' while XML serialization uses the public property names, so renaming either side affects a
    ''' different format.
    ''' </summary>
    Private nameField As String
    
    ''' <summary>
    ''' Icon is free text with no format check. A Nothing string is left out of the XML, while an
    ''' empty string is written as an empty element, so the two survive a round trip differently.
    ''' </summary>
    Private iconField As String
    
    Public Property Id() As Integer
        Get
            Return Me.idField
        End Get
        Set
            ' The setter stores the incoming value unchanged; no range, null or length rule is
            ' enforced anywhere in this class.
            Me.idField = value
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
    
    Public Property Icon() As String
        Get
            Return Me.iconField
        End Get
        Set
            Me.iconField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Request pairing a user id with a compliance form type id. It carries no URL text and does no
''' encryption itself; it holds only these two Integer keys.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class GetComplianceFormEncryptedURLRequestClass
    Inherits Object
    
    ''' <summary>
    ''' Both keys default to 0 when unset. Nothing here rejects 0, so a request missing either key
    ''' is still well-formed XML.
    ''' </summary>
    Private userIdField As Integer
    
    Private complianceFormTypeIdField As Integer
    
    Public Property UserId() As Integer
        Get
            Return Me.userIdField
        End Get
        Set
            Me.userIdField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The XML element name comes from this property name, so renaming it changes what a receiver
    ''' must look for.
    ''' </summary>
    Public Property ComplianceFormTypeId() As Integer
        Get
            Return Me.complianceFormTypeIdField
        End Get
        Set
            Me.complianceFormTypeIdField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Request naming a compliance form by Integer id and carrying a new expiration date as text.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class SignComplianceFormRequestClass
    Inherits Object
    
    Private complianceFormIdField As Integer
    
    ''' <summary>
    ''' The date is a String, not a Date, so it is sent exactly as assigned, with no xs:dateTime
    ''' formatting, parsing or culture handling here. Both sender and receiver must therefore agree
    ''' on its text form.
    ''' </summary>
    Private newExpirationDateField As String
    
    Public Property ComplianceFormId() As Integer
        Get
            Return Me.complianceFormIdField
        End Get
        Set
            Me.complianceFormIdField = value
        End Set
    End Property
    
    Public Property NewExpirationDate() As String
        Get
            Return Me.newExpirationDateField
        End Get
        Set
            Me.newExpirationDateField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Request naming a user and a patient by Integer id. The XML type name is taken from the class
''' name as it is spelled here, so correcting the spelling would change the type name on the wire.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class RemoveUserAccessFromPatientRequstClass
    Inherits Object
    
    Private userIdField As Integer
    
    Private patientIdField As Integer
    
    ''' <summary>
    ''' UserId and PatientId are independent Integers; nothing checks that they differ from 0 or
    ''' from each other.
    ''' </summary>
    Public Property UserId() As Integer
        Get
            Return Me.userIdField
        End Get
        Set
            Me.userIdField = value
        End Set
    End Property
    
    Public Property PatientId() As Integer
        Get
            Return Me.patientIdField
        End Get
        Set
            Me.patientIdField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Pairs a Long offset with an upload path string. The class holds no stream and does not update
''' itself, so whoever owns it must set Offset after each chunk it handles.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class UploadManagerInfo
    Inherits Object
    
    ''' <summary>
    ''' Long instead of Integer lets the offset pass the Integer ceiling of 2,147,483,647. For
    ''' example, 3,000,000,000 fits in a Long but would overflow an Integer.
    ''' </summary>
    Private offsetField As Long
    
    ''' <summary>
    ''' The path is kept as plain text; no separator normalization, existence check or rooting is
    ''' done here.
    ''' </summary>
    Private uploadPathField As String
    
    Public Property Offset() As Long
        Get
            Return Me.offsetField
        End Get
        Set
            Me.offsetField = value
        End Set
    End Property
    
    Public Property UploadPath() As String
        Get
            Return Me.uploadPathField
        End Get
        Set
            Me.uploadPathField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Result of setting a community form: the form id with a success flag.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class SetCommunityFormClassResponse
    Inherits Object
    
    Private commFormIDField As Integer
    
    ''' <summary>
    ''' IsSuccess defaults to False, so a response whose flag was never assigned reads as a failure
    ''' rather than as unknown.
    ''' </summary>
    Private isSuccessField As Boolean
    
    Public Property CommFormID() As Integer
        Get
            Return Me.commFormIDField
        End Get
        Set
            Me.commFormIDField = value
        End Set
    End Property
    
    Public Property IsSuccess() As Boolean
        Get
            Return Me.isSuccessField
        End Get
        Set
            Me.isSuccessField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Request linking a community form id to a site and a document type, with Include and Propagate
''' switches.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class SetCommunityFormClassRequest
    Inherits Object
    
    Private commFormIDField As Integer
    
    Private siteIDField As Integer
    
    ''' <summary>
    ''' The document type GUID is a String rather than System.Guid, so there is no format check and
    ''' no canonical casing. For example, upper- and lower-case forms of the same GUID stay
    ''' different strings.
    ''' </summary>
    Private documentTypeGUIDField As String
    
    ''' <summary>
    ''' Include and Propagate default to False and are always written, so a caller that sets only
    ''' the ids sends both flags as explicit False, not as absent.
    ''' </summary>
    Private includeField As Boolean
    
    Private propagateField As Boolean
    
    Public Property CommFormID() As Integer
        Get
            Return Me.commFormIDField
        End Get
        Set
            Me.commFormIDField = value
        End Set
    End Property
    
    Public Property SiteID() As Integer
        Get
            Return Me.siteIDField
        End Get
        Set
            Me.siteIDField = value
        End Set
    End Property
    
    Public Property DocumentTypeGUID() As String
        Get
            Return Me.documentTypeGUIDField
        End Get
        Set
            Me.documentTypeGUIDField = value
        End Set
    End Property
    
    Public Property Include() As Boolean
        Get
            Return Me.includeField
        End Get
        Set
            Me.includeField = value
        End Set
    End Property
    
    Public Property Propagate() As Boolean
        Get
            Return Me.propagateField
        End Get
        Set
            Me.propagateField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Request carrying one username. The property is spelled in lower case, and XML names are
''' case-sensitive, so changing it to Username would rename the element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class getUserIDbyUsernameClassRequest
    Inherits Object
    
    Private usernameField As String
    
    Public Property username() As String
        Get
            Return Me.usernameField
        End Get
        Set
            Me.usernameField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Request holding a single Integer ObjectID; an unset id is sent as 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class PreviewDocumentAuditEntryRequest
    Inherits Object
    
    Private objectIDField As Integer
    
    Public Property ObjectID() As Integer
        Get
            Return Me.objectIDField
        End Get
        Set
            Me.objectIDField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Describes a copy by pairing a source (copyingIdType with copyingId) with a target (toIdType with
''' toId). Each id only means something together with its type string, and this class checks
''' neither.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class copyObjSubmitRequest
    Inherits Object
    
    ''' <summary>
    ''' The type strings are free text; their allowed values and their comparison, including case,
    ''' are decided wherever the request is read.
    ''' </summary>
    Private copyingIdTypeField As String
    
    Private copyingIdField As Integer
    
    Private toIdTypeField As String
    
    Private toIdField As Integer
    
    Public Property copyingIdType() As String
        Get
            Return Me.copyingIdTypeField
        End Get
        Set
            Me.copyingIdTypeField = value
        End Set
    End Property
    
    Public Property copyingId() As Integer
        Get
            Return Me.copyingIdField
        End Get
        Set
            Me.copyingIdField = value
        End Set
    End Property
    
    Public Property toIdType() As String
        Get
            Return Me.toIdTypeField
        End Get
        Set
            Me.toIdTypeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' toId defaults to 0, so a request built without a target still serializes with toId 0.
    ''' </summary>
    Public Property toId() As Integer
        Get
            Return Me.toIdField
        End Get
        Set
            Me.toIdField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Request that submits a link entry. It carries description and URL text, a community-file flag, a
''' patient id, the object it attaches to (IdType with ObjectId) and a propagate flag.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class UploadDocumentLinkSubmitRequest
    Inherits Object
    
    Private descriptionField As String
    
    ''' <summary>
    ''' URL is stored raw; nothing parses, encodes or checks it. Its element name is the upper-case
    ''' property name URL.
    ''' </summary>
    Private uRLField As String
    
    Private isCommunityFileField As Boolean
    
    Private patientIdField As Integer
    
    Private idTypeField As String
    
    Private objectIdField As Integer
    
    Private propagateField As Boolean
    
    ''' <summary>
    ''' These setters write Value with a capital V. VB identifiers are case-insensitive, so this is
    ''' the same implicit setter parameter that the other classes spell value.
    ''' </summary>
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = Value
        End Set
    End Property
    
    Public Property URL() As String
        Get
            Return Me.uRLField
        End Get
        Set
            Me.uRLField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' IsCommunityFile and Propagate default to False and are always serialized.
    ''' </summary>
    Public Property IsCommunityFile() As Boolean
        Get
            Return Me.isCommunityFileField
        End Get
        Set
            Me.isCommunityFileField = Value
        End Set
    End Property
    
    Public Property PatientId() As Integer
        Get
            Return Me.patientIdField
        End Get
        Set
            Me.patientIdField = Value
        End Set
    End Property
    
    Public Property IdType() As String
        Get
            Return Me.idTypeField
        End Get
        Set
            Me.idTypeField = Value
        End Set
    End Property
    
    ''' <summary>
    ''' ObjectId is only meaningful together with IdType, the same id-plus-type pairing used by the
    ''' copy, move, rename and delete requests.
    ''' </summary>
    Public Property ObjectId() As Integer
        Get
            Return Me.objectIdField
        End Get
        Set
            Me.objectIdField = Value
        End Set
    End Property
    
    Public Property Propagate() As Boolean
        Get
            Return Me.propagateField
        End Get
        Set
            Me.propagateField = Value
        End Set
    End Property
    
End Class

''' <summary>
''' Same four-field shape as copyObjSubmitRequest, with moving in place of copying. Because the
''' property names differ, the two requests produce different element names and cannot be read as
''' each other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class moveObjSubmitRequest
    Inherits Object
    
    Private movingIdTypeField As String
    
    Private movingIdField As Integer
    
    Private toIdTypeField As String
    
    Private toIdField As Integer
    
    ''' <summary>
    ''' Free-text type of the object being moved; it is paired with movingId, just as toIdType is
    ''' paired with toId.
    ''' </summary>
    Public Property movingIdType() As String
        Get
            Return Me.movingIdTypeField
        End Get
        Set
            Me.movingIdTypeField = value
        End Set
    End Property
    
    Public Property movingId() As Integer
        Get
            Return Me.movingIdField
        End Get
        Set
            Me.movingIdField = value
        End Set
    End Property
    
    Public Property toIdType() As String
        Get
            Return Me.toIdTypeField
        End Get
        Set
            Me.toIdTypeField = value
        End Set
    End Property
    
    Public Property toId() As Integer
        Get
            Return Me.toIdField
        End Get
        Set
            Me.toIdField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Request renaming an object given by IDType and ID to NewName. It also carries
''' commFileContainerName, siteId and includeAll, the same three extra fields as
''' deleteObjSubmitRequest.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class RenameObjRequestClass
    Inherits Object
    
    Private iDTypeField As String
    
    Private idField As Integer
    
    Private newNameField As String
    
    Private commFileContainerNameField As String
    
    Private siteIdField As Integer
    
    ''' <summary>
    ''' includeAll defaults to False when a caller never sets it.
    ''' </summary>
    Private includeAllField As Boolean
    
    Public Property IDType() As String
        Get
            Return Me.iDTypeField
        End Get
        Set
            Me.iDTypeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The property names here are IDType and ID, while deleteObjSubmitRequest uses idType and id.
    ''' Since XML names are case-sensitive, the elements differ between the two requests.
    ''' </summary>
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    ''' <summary>
    ''' NewName is sent as assigned; nothing trims it, limits its length or rejects an empty name.
    ''' </summary>
    Public Property NewName() As String
        Get
            Return Me.newNameField
        End Get
        Set
            Me.newNameField = value
        End Set
    End Property
    
    Public Property commFileContainerName() As String
        Get
            Return Me.commFileContainerNameField
        End Get
        Set
            Me.commFileContainerNameField = value
        End Set
    End Property
    
    Public Property siteId() As Integer
        Get
            Return Me.siteIdField
        End Get
        Set
            Me.siteIdField = value
        End Set
    End Property
    
    Public Property includeAll() As Boolean
        Get
            Return Me.includeAllField
        End Get
        Set
            Me.includeAllField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Request deleting an object given by idType and id. It carries the same container name, site id
''' and includeAll extras as RenameObjRequestClass.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class deleteObjSubmitRequest
    Inherits Object
    
    Private idTypeField As String
    
    Private idField As Integer
    
    Private commFileContainerNameField As String
    
    ''' <summary>
    ''' siteId defaults to 0, and commFileContainerName defaults to Nothing, which leaves its
    ''' element out of the XML.
    ''' </summary>
    Private siteIdField As Integer
    
    Private includeAllField As Boolean
    
    Public Property idType() As String
        Get
            Return Me.idTypeField
        End Get
        Set
            Me.idTypeField = value
        End Set
    End Property
    
    Public Property id() As Integer
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property commFileContainerName() As String
        Get
            Return Me.commFileContainerNameField
        End Get
        Set
            Me.commFileContainerNameField = value
        End Set
    End Property
    
    Public Property siteId() As Integer
        Get
            Return Me.siteIdField
        End Get
        Set
            Me.siteIdField = value
        End Set
    End Property
    
    Public Property includeAll() As Boolean
        Get
            Return Me.includeAllField
        End Get
        Set
            Me.includeAllField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Has no members, so XmlSerializer writes it as an empty element and reads back an instance with
''' nothing in it. In this file it appears only as the type of Image.Palette.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class ColorPalette
    Inherits Object
    
End Class

''' <summary>
''' An empty abstract base declared in this namespace. Code inside ValbeFen that names
''' MarshalByRefObject gets this class rather than System.MarshalByRefObject, because the containing
''' namespace is searched before imported ones. XmlInclude registers Image so the serializer accepts
''' it where this base type is declared.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Image))>  _
Public MustInherit Class MarshalByRefObject
    Inherits Object
    
End Class

''' <summary>
''' MustInherit, so neither code nor XmlSerializer can create an Image directly. Only a concrete
''' derived type, named in the XML through xsi:type, can be instantiated.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public MustInherit Class Image
    Inherits MarshalByRefObject
    
    ''' <summary>
    ''' Tag is typed As Object, so XmlSerializer writes its runtime type with xsi:type. It can
    ''' handle primitives and known types, but it throws if Tag holds a type it was not told about.
    ''' </summary>
    Private tagField As Object
    
    Private paletteField As ColorPalette
    
    Public Property Tag() As Object
        Get
            Return Me.tagField
        End Get
        Set
            Me.tagField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Palette is a ColorPalette, which has no members, so only whether it is present survives
    ''' serialization.
    ''' </summary>
    Public Property Palette() As ColorPalette
        Get
            Return Me.paletteField
        End Get
        Set
            Me.paletteField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Reports lock state after a toggle: whether the item is locked and who holds the lock, by name
''' and by id.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")>  _
<System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class ToggleLockReturn
    Inherits Object
    
    ''' <summary>
    ''' IsLocked defaults to False, so an unset response reads as unlocked.
    ''' </summary>
    Private isLockedField As Boolean
    
    Private lockedByUsernameField As String
    
    ''' <summary>
    ''' LockedByUserID is a String, while user ids elsewhere in this file, such as UserId, are
    ''' Integer, so comparing the two needs a conversion.
    ''' </summary>
    Private lockedByUserIDField As String
    
    Public Property IsLocked() As Boolean
        Get
            Return Me.isLockedField
        End Get
        Set
            Me.isLockedField = value
        End Set
    End Property
    
    Public Property LockedByUsername() As String
        Get
            Return Me.lockedByUsernameField
        End Get
        Set
            Me.lockedByUsernameField = value
        End Set
    End Property
    
    Public Property LockedByUserID() As String
        Get
            Return Me.lockedByUserIDField
        End Get
        Set
            Me.lockedByUserIDField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Bundles what an audit entry records: the action and source, the current user (CUID with
''' CUUsername), the site by id and name, the patient and referral each by Integer id and by visible
''' text id, and the affected object with a free-text extra.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class AuditParams
    Inherits Object
    
    Private actionField As String
    
    Private sourceField As String
    
    Private cUIDField As Integer
    
    Private cUUsernameField As String
    
    Private siteIDField As Integer
    
    Private siteNameField As String
    
    ''' <summary>
    ''' Patient and referral each carry two ids: the Integer one defaults to 0 and the visible
    ''' String one to Nothing. Nothing here keeps the two in agreement, so callers must fill both.
    ''' </summary>
    Private patientIDField As Integer
    
    Private patientVisibleIDField As String
    
    Private referralIDField As Integer
    
    Private referralVisibleIDField As String
    
    Private objectTypeField As String
    
    Private objectIDField As Integer
    
    ''' <summary>
    ''' ObjectAddtnl is unstructured text with no length or format rule in this class.
    ''' </summary>
    Private objectAddtnlField As String
    
    Public Property Action() As String
        Get
            Return Me.actionField
        End Get
        Set
            Me.actionField = value
        End Set
    End Property
    
    Public Property Source() As String
        Get
            Return Me.sourceField
        End Get
        Set
            Me.sourceField = value
        End Set
    End Property
    
    ''' <summary>
    ''' CUID and CUUsername are set separately; the class does not look one up from the other.
    ''' </summary>
    Public Property CUID() As Integer
        Get
            Return Me.cUIDField
        End Get
        Set
            Me.cUIDField = value
        End Set
    End Property
    
    Public Property CUUsername() As String
        Get
            Return Me.cUUsernameField
        End Get
        Set
            Me.cUUsernameField = value
        End Set
    End Property
    
    Public Property SiteID() As Integer
        Get
            Return Me.siteIDField
        End Get
        Set
            Me.siteIDField = value
        End Set
    End Property
    
    Public Property SiteName() As String
        Get
            Return Me.siteNameField
        End Get
        Set
            Me.siteNameField = value
        End Set
    End Property
    
    Public Property PatientID() As Integer
        Get
            Return Me.patientIDField
        End Get
        Set
            Me.patientIDField = value
        End Set
    End Property
    
    Public Property PatientVisibleID() As String
        Get
            Return Me.patientVisibleIDField
        End Get
        Set
            Me.patientVisibleIDField = value
        End Set
    End Property
    
    Public Property ReferralID() As Integer
        Get
            Return Me.referralIDField
        End Get
        Set
            Me.referralIDField = value
        End Set
    End Property
    
    Public Property ReferralVisibleID() As String
        Get
            Return Me.referralVisibleIDField
        End Get
        Set
            Me.referralVisibleIDField = value
        End Set
    End Property
    
    Public Property ObjectType() As String
        Get
            Return Me.objectTypeField
        End Get
        Set
            Me.objectTypeField = value
        End Set
    End Property
    
    Public Property ObjectID() As Integer
        Get
            Return Me.objectIDField
        End Get
        Set
            Me.objectIDField = value
        End Set
    End Property
    
    Public Property ObjectAddtnl() As String
        Get
            Return Me.objectAddtnlField
        End Get
        Set
            Me.objectAddtnlField = value
        End Set
    End Property
    
End Class

''' <summary>
''' One glucose reading for display: a Double value, a timestamp held as text and a color string.
''' VitalValues.Glucose holds an array of these.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class releventGlucoseVitals
    Inherits Object
    
    ''' <summary>
    ''' Double holds fractional readings; for example, 5.6 stays 5.6 rather than being truncated as
    ''' an Integer would.
    ''' </summary>
    Private valueField As Double
    
    ''' <summary>
    ''' TimeStamp is a String here but a Date in GlucoseVitalss, so copying between the two classes
    ''' needs explicit parsing or formatting.
    ''' </summary>
    Private timeStampField As String
    
    Private colorField As String
    
    ''' <summary>
    ''' Inside this setter, value names the implicit setter parameter, not the Value property,
    ''' because the parameter is the nearer scope. The assignment therefore stores the incoming
    ''' number instead of reading the property back.
    ''' </summary>
    Public Property Value() As Double
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
    
    Public Property TimeStamp() As String
        Get
            Return Me.timeStampField
        End Get
        Set
            Me.timeStampField = value
        End Set
    End Property
    
    Public Property Color() As String
        Get
            Return Me.colorField
        End Get
        Set
            Me.colorField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Display snapshot of a patient's vitals. Each measurement is a String with a matching Color
''' string, alongside a glucose array, an Integer alertFactor, and both a text CreatedDate and a
''' Date dt.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class VitalValues
    Inherits Object
    
    ''' <summary>
    ''' Readings are Strings, unlike the Integer and Double fields of AddVitalsRequest, so blank or
    ''' non-numeric text can be carried as is. Converting between the two classes needs parsing.
    ''' </summary>
    Private nIBPSysField As String
    
    Private nIBPDiaField As String
    
    Private pulseField As String
    
    Private sPO2Field As String
    
    Private ppField As String
    
    Private heartRateField As String
    
    Private createdDateField As String
    
    ''' <summary>
    ''' alertFactor is the only Integer reading here and defaults to 0 when unset.
    ''' </summary>
    Private alertFactorField As Integer
    
    Private respirationField As String
    
    Private temperatureCField As String
    
    Private temperatureFField As String
    
    Private weightKGSField As String
    
    Private weightLBSField As String
    
    Private a1C1Field As String
    
    ''' <summary>
    ''' dt defaults to Date.MinValue. XmlSerializer writes it as xs:dateTime text and uses the
    ''' Date's Kind to decide whether to append an offset or a Z.
    ''' </summary>
    Private dtField As Date
    
    ''' <summary>
    ''' The array is Nothing by default, and XmlSerializer omits a Nothing array. An empty array
    ''' produces an empty Glucose element, so a reader sees either no element or one with no items.
    ''' </summary>
    Private glucoseField() As releventGlucoseVitals
    
    ''' <summary>
    ''' Each Color field is tied to one measurement only by name, such as NIBPSysColor with NIBPSys.
    ''' Adding a measurement means adding its color field and property as well.
    ''' </summary>
    Private nIBPSysColorField As String
    
    Private nIBPDiaColorField As String
    
    Private pulseColorField As String
    
    Private sPO2ColorField As String
    
    Private pPColorField As String
    
    Private heartRateColorField As String
    
    Private respirationColorField As String
    
    Private temperatureCColorField As String
    
    Private temperatureFColorField As String
    
    Private weightKGSColorField As String
    
    Private weightLBSColorField As String
    
    Private a1C1ColorField As String
    
    Public Property NIBPSys() As String
        Get
            Return Me.nIBPSysField
        End Get
        Set
            Me.nIBPSysField = value
        End Set
    End Property
    
    Public Property NIBPDia() As String
        Get
            Return Me.nIBPDiaField
        End Get
        Set
            Me.nIBPDiaField = value
        End Set
    End Property
    
    Public Property Pulse() As String
        Get
            Return Me.pulseField
        End Get
        Set
            Me.pulseField = value
        End Set
    End Property
    
    Public Property SPO2() As String
        Get
            Return Me.sPO2Field
        End Get
        Set
            Me.sPO2Field = value
        End Set
    End Property
    
    Public Property PP() As String
        Get
            Return Me.ppField
        End Get
        Set
            Me.ppField = value
        End Set
    End Property
    
    Public Property HeartRate() As String
        Get
            Return Me.heartRateField
        End Get
        Set
            Me.heartRateField = value
        End Set
    End Property
    
    Public Property CreatedDate() As String
        Get
            Return Me.createdDateField
        End Get
        Set
            Me.createdDateField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The lower-case property name alertFactor sets the element name, unlike the upper-camel names
    ''' around it.
    ''' </summary>
    Public Property alertFactor() As Integer
        Get
            Return Me.alertFactorField
        End Get
        Set
            Me.alertFactorField = value
        End Set
    End Property
    
    Public Property Respiration() As String
        Get
            Return Me.respirationField
        End Get
        Set
            Me.respirationField = value
        End Set
    End Property
    
    Public Property TemperatureC() As String
        Get
            Return Me.temperatureCField
        End Get
        Set
            Me.temperatureCField = value
        End Set
    End Property
    
    Public Property TemperatureF() As String
        Get
            Return Me.temperatureFField
        End Get
        Set
            Me.temperatureFField = value
        End Set
    End Property
    
    Public Property WeightKGS() As String
        Get
            Return Me.weightKGSField
        End Get
        Set
            Me.weightKGSField = value
        End Set
    End Property
    
    Public Property WeightLBS() As String
        Get
            Return Me.weightLBSField
        End Get
        Set
            Me.weightLBSField = value
        End Set
    End Property
    
    Public Property A1C1() As String
        Get
            Return Me.a1C1Field
        End Get
        Set
            Me.a1C1Field = value
        End Set
    End Property
    
    Public Property dt() As Date
        Get
            Return Me.dtField
        End Get
        Set
            Me.dtField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The property hands out the stored array itself, so changing an element through the getter
    ''' changes this object's data.
    ''' </summary>
    Public Property Glucose() As releventGlucoseVitals()
        Get
            Return Me.glucoseField
        End Get
        Set
            Me.glucoseField = value
        End Set
    End Property
    
    Public Property NIBPSysColor() As String
        Get
            Return Me.nIBPSysColorField
        End Get
        Set
            Me.nIBPSysColorField = value
        End Set
    End Property
    
    Public Property NIBPDiaColor() As String
        Get
            Return Me.nIBPDiaColorField
        End Get
        Set
            Me.nIBPDiaColorField = value
        End Set
    End Property
    
    Public Property PulseColor() As String
        Get
            Return Me.pulseColorField
        End Get
        Set
            Me.pulseColorField = value
        End Set
    End Property
    
    Public Property SPO2Color() As String
        Get
            Return Me.sPO2ColorField
        End Get
        Set
            Me.sPO2ColorField = value
        End Set
    End Property
    
    Public Property PPColor() As String
        Get
            Return Me.pPColorField
        End Get
        Set
            Me.pPColorField = value
        End Set
    End Property
    
    Public Property HeartRateColor() As String
        Get
            Return Me.heartRateColorField
        End Get
        Set
            Me.heartRateColorField = value
        End Set
    End Property
    
    Public Property RespirationColor() As String
        Get
            Return Me.respirationColorField
        End Get
        Set
            Me.respirationColorField = value
        End Set
    End Property
    
    Public Property TemperatureCColor() As String
        Get
            Return Me.temperatureCColorField
        End Get
        Set
            Me.temperatureCColorField = value
        End Set
    End Property
    
    Public Property TemperatureFColor() As String
        Get
            Return Me.temperatureFColorField
        End Get
        Set
            Me.temperatureFColorField = value
        End Set
    End Property
    
    Public Property WeightKGSColor() As String
        Get
            Return Me.weightKGSColorField
        End Get
        Set
            Me.weightKGSColorField = value
        End Set
    End Property
    
    Public Property WeightLBSColor() As String
        Get
            Return Me.weightLBSColorField
        End Get
        Set
            Me.weightLBSColorField = value
        End Set
    End Property
    
    Public Property A1C1Color() As String
        Get
            Return Me.a1C1ColorField
        End Get
        Set
            Me.a1C1ColorField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Requests one patient's vitals between rangeFrom and rangeTo. Nothing here checks that rangeFrom
''' is not after rangeTo.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class PatientVitalsRequest
    Inherits Object
    
    Private patientIDField As Integer
    
    ''' <summary>
    ''' Unset bounds serialize as Date.MinValue, which the reader receives as a real boundary rather
    ''' than as a missing one.
    ''' </summary>
    Private rangeFromField As Date
    
    Private rangeToField As Date
    
    Public Property patientID() As Integer
        Get
            Return Me.patientIDField
        End Get
        Set
            Me.patientIDField = value
        End Set
    End Property
    
    Public Property rangeFrom() As Date
        Get
            Return Me.rangeFromField
        End Get
        Set
            Me.rangeFromField = value
        End Set
    End Property
    
    Public Property rangeTo() As Date
        Get
            Return Me.rangeToField
        End Get
        Set
            Me.rangeToField = value
        End Set
    End Property
    
End Class

''' <summary>
''' A stored glucose reading with its own Integer id, a Double value, units text, a color and a Date
''' timestamp. AddVitalsRequest uses this type for BloodSugar and BloodSugars.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class GlucoseVitalss
    Inherits Object
    
    Private glucoseVitalIDField As Integer
    
    Private valueField As Double
    
    ''' <summary>
    ''' Units sits beside Value as separate text and no conversion happens here, so 5.5 is
    ''' meaningless without its Units string.
    ''' </summary>
    Private unitsField As String
    
    Private colorField As String
    
    Private timeStampField As Date
    
    Public Property GlucoseVitalID() As Integer
        Get
            Return Me.glucoseVitalIDField
        End Get
        Set
            Me.glucoseVitalIDField = value
        End Set
    End Property
    
    Public Property Value() As Double
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property
    
    Public Property Units() As String
        Get
            Return Me.unitsField
        End Get
        Set
            Me.unitsField = value
        End Set
    End Property
    
    Public Property Color() As String
        Get
            Return Me.colorField
        End Get
        Set
            Me.colorField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike releventGlucoseVitals, this timestamp is a Date and is therefore written in
    ''' xs:dateTime form.
    ''' </summary>
    Public Property TimeStamp() As Date
        Get
            Return Me.timeStampField
        End Get
        Set
            Me.timeStampField = value
        End Set
    End Property
    
End Class


''' <summary>
''' Carries a new vitals record for a patient. It holds numeric readings with separate units
''' strings, weight and temperature in both scales, glucose in three forms, an A1C1 value with
''' units, a creation time, a device id, a text vital id and an errored-date flag.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class AddVitalsRequest
    Inherits Object
    
    Private patientIDField As Integer
    
    ''' <summary>
    ''' Numeric readings default to 0 and are always written, so an omitted measurement is sent as
    ''' 0. This class alone cannot distinguish a missing reading from a real zero.
    ''' </summary>
    Private nIBPSYSField As Integer
    
    Private nIBPDIAField As Integer
    
    Private nIBPUnitsField As String
    
    Private pULSField As Integer
    
    Private pULSUnitsField As String
    
    Private sPO2Field As Integer
    
    Private sPO2UnitsField As String
    
    Private ppField As Integer
    
    Private pPUnitsField As String
    
    Private hrField As Integer
    
    Private hRUnitsField As String
    
    ''' <summary>
    ''' Pound and kilogram weights are independent fields, as are Fahrenheit and Celsius
    ''' temperatures, with no conversion between them. Setting WeightLBS to 154 leaves WeightKGS at
    ''' 0 unless the caller also sets it to about 69.85 (154 × 0.4536).
    ''' </summary>
    Private weightLBSField As Double
    
    Private weightKGSField As Double
    
    Private temperatureFField As Double
    
    Private temperatureCField As Double
    
    Private respirationField As Integer
    
    Private respirationUnitsField As String
    
    ''' <summary>
    ''' Raw XmlElement items go through the serializer as literal XML, so their content is not
    ''' checked against any type. This is one of three glucose carriers here, alongside BloodSugar
    ''' and BloodSugars.
    ''' </summary>
    Private glucoseField() As System.Xml.XmlElement
    
    Private bloodSugarField As GlucoseVitalss
    
    Private bloodSugarsField() As GlucoseVitalss
    
    Private a1C1Field As Double
    
    Private a1C1UnitsField As String
    
    Private createdDtTmField As Date
    
    Private vitalDeviceIDField As Integer
    
    Private vitalIDField As String
    
    Private erroredDateField As Boolean
    
    Public Property patientID() As Integer
        Get
            Return Me.patientIDField
        End Get
        Set
            Me.patientIDField = value
        End Set
    End Property
    
    Public Property NIBPSYS() As Integer
        Get
            Return Me.nIBPSYSField
        End Get
        Set
            Me.nIBPSYSField = value
        End Set
    End Property
    
    Public Property NIBPDIA() As Integer
        Get
            Return Me.nIBPDIAField
        End Get
        Set
            Me.nIBPDIAField = value
        End Set
    End Property
    
    Public Property NIBPUnits() As String
        Get
            Return Me.nIBPUnitsField
        End Get
        Set
            Me.nIBPUnitsField = value
        End Set
    End Property
    
    Public Property PULS() As Integer
        Get
            Return Me.pULSField
        End Get
        Set
            Me.pULSField = value
        End Set
    End Property
    
    Public Property PULSUnits() As String
        Get
            Return Me.pULSUnitsField
        End Get
        Set
            Me.pULSUnitsField = value
        End Set
    End Property
    
    Public Property SPO2() As Integer
        Get
            Return Me.sPO2Field
        End Get
        Set
            Me.sPO2Field = value
        End Set
    End Property
    
    Public Property SPO2Units() As String
        Get
            Return Me.sPO2UnitsField
        End Get
        Set
            Me.sPO2UnitsField = value
        End Set
    End Property
    
    Public Property PP() As Integer
        Get
            Return Me.ppField
        End Get
        Set
            Me.ppField = value
        End Set
    End Property
    
    Public Property PPUnits() As String
        Get
            Return Me.pPUnitsField
        End Get
        Set
            Me.pPUnitsField = value
        End Set
    End Property
    
    Public Property HR() As Integer
        Get
            Return Me.hrField
        End Get
        Set
            Me.hrField = value
        End Set
    End Property
    
    Public Property HRUnits() As String
        Get
            Return Me.hRUnitsField
        End Get
        Set
            Me.hRUnitsField = value
        End Set
    End Property
    
    Public Property WeightLBS() As Double
        Get
            Return Me.weightLBSField
        End Get
        Set
            Me.weightLBSField = value
        End Set
    End Property
    
    Public Property WeightKGS() As Double
        Get
            Return Me.weightKGSField
        End Get
        Set
            Me.weightKGSField = value
        End Set
    End Property
    
    Public Property TemperatureF() As Double
        Get
            Return Me.temperatureFField
        End Get
        Set
            Me.temperatureFField = value
        End Set
    End Property
    
    Public Property TemperatureC() As Double
        Get
            Return Me.temperatureCField
        End Get
        Set
            Me.temperatureCField = value
        End Set
    End Property
    
    Public Property Respiration() As Integer
        Get
            Return Me.respirationField
        End Get
        Set
            Me.respirationField = value
        End Set
    End Property
    
    Public Property RespirationUnits() As String
        Get
            Return Me.respirationUnitsField
        End Get
        Set
            Me.respirationUnitsField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlArrayItem sets the item element name inside the Glucose array to XElement, so that name
    ''' is part of the wire format for this property.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("XElement")>  _
    Public Property Glucose() As System.Xml.XmlElement()
        Get
            Return Me.glucoseField
        End Get
        Set
            Me.glucoseField = value
        End Set
    End Property
    
    ''' <summary>
    ''' BloodSugar holds one reading and BloodSugars holds many. Both default to Nothing and are
    ''' then left out of the XML, and the class does not keep them in step.
    ''' </summary>
    Public Property BloodSugar() As GlucoseVitalss
        Get
            Return Me.bloodSugarField
        End Get
        Set
            Me.bloodSugarField = value
        End Set
    End Property
    
    Public Property BloodSugars() As GlucoseVitalss()
        Get
            Return Me.bloodSugarsField
        End Get
        Set
            Me.bloodSugarsField = value
        End Set
    End Property
    
    Public Property A1C1() As Double
        Get
            Return Me.a1C1Field
        End Get
        Set
            Me.a1C1Field = value
        End Set
    End Property
    
    Public Property A1C1Units() As String
        Get
            Return Me.a1C1UnitsField
        End Get
        Set
            Me.a1C1UnitsField = value
        End Set
    End Property
    
    ''' <summary>
    ''' CreatedDtTm defaults to Date.MinValue when the caller does not set it.
    ''' </summary>
    Public Property CreatedDtTm() As Date
        Get
            Return Me.createdDtTmField
        End Get
        Set
            Me.createdDtTmField = value
        End Set
    End Property
    
    ''' <summary>
    ''' vitalDeviceID is an Integer, while VitalID below is a String, so the two ids are not
    ''' interchangeable.
    ''' </summary>
    Public Property vitalDeviceID() As Integer
        Get
            Return Me.vitalDeviceIDField
        End Get
        Set
            Me.vitalDeviceIDField = value
        End Set
    End Property
    
    Public Property VitalID() As String
        Get
            Return Me.vitalIDField
        End Get
        Set
            Me.vitalIDField = value
        End Set
    End Property
    
    ''' <summary>
    ''' ErroredDate defaults to False and is always serialized.
    ''' </summary>
    Public Property ErroredDate() As Boolean
        Get
            Return Me.erroredDateField
        End Get
        Set
            Me.erroredDateField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Login request with a username, a password and a site id. The password is an ordinary String
''' property and is serialized as plain element text like every other field.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class loginUserClassRequest
    Inherits Object
    
    Private usernameField As String
    
    Private passwordField As String
    
    ''' <summary>
    ''' siteID defaults to 0 when the caller sets only the credentials.
    ''' </summary>
    Private siteIDField As Integer
    
    Public Property username() As String
        Get
            Return Me.usernameField
        End Get
        Set
            Me.usernameField = value
        End Set
    End Property
    
    Public Property password() As String
        Get
            Return Me.passwordField
        End Get
        Set
            Me.passwordField = value
        End Set
    End Property
    
    Public Property siteID() As Integer
        Get
            Return Me.siteIDField
        End Get
        Set
            Me.siteIDField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Request associating one patient id with one team id; both default to 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class AssociatePatientWithTeamClassRequest
    Inherits Object
    
    Private patientIdField As Integer
    
    Private teamIdField As Integer
    
    Public Property PatientId() As Integer
        Get
            Return Me.patientIdField
        End Get
        Set
            Me.patientIdField = value
        End Set
    End Property
    
    Public Property TeamId() As Integer
        Get
            Return Me.teamIdField
        End Get
        Set
            Me.teamIdField = value
        End Set
    End Property
    
End Class

''' <summary>
''' Team entry returned for a patient: Id and Name, the same shape as ComplianceFormsResponseClass
''' without Icon. The two are still separate XML types because their class names differ.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
Public Class GetPatientTeamsResponseClass
    Inherits Object
    
    Private idField As Integer
    
    Private nameField As String
    
    Public Property Id() As Integer
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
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
    
End Class

''' <summary>
''' Request carrying a single PatientId for a team lookup; the setter spells the implicit parameter
''' Value, which is equivalent to value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class GetPatientTeamsRequestClass
    Inherits Object
    
    Private patientIdField As Integer
    
    Public Property PatientId() As Integer
        Get
            Return Me.patientIdField
        End Get
        Set
            Me.patientIdField = Value
        End Set
    End Property
    
End Class

End Namespace
