' Declares the data shapes that travel as XML through the System.Web.Services stack: request
' classes that a caller fills in and result classes that come back. The classes hold no logic.
' Each property only reads or writes its private backing field, so no value is checked, trimmed or
' defaulted beyond the .NET defaults: 0, False, Nothing and Date.MinValue. XmlSerializer maps
' public read/write properties to child elements named after the property, so property names,
' their exact casing and their types make up the wire format. Image derives from the local
' MarshalByRefObject class and uses ColorPalette, and VitalValues holds an array of
' releventGlucoseVitals; the other classes stand alone.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen
''' <summary>
''' Pairs a pass/fail flag with a text message. The attribute stack here is repeated on every class
''' below. Serializable permits runtime serialization of the private fields. DebuggerStepThrough
''' makes the debugger step over these one-line accessors. DesignerCategory("code") keeps Visual
''' Studio from opening the class in a designer. XmlType puts the type's XML name in the service
''' namespace, and XmlSerializer compares qualified names when reading, so that namespace must match
''' what the other end uses.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class EvaluationResult
    Inherits Object
    
    ''' <summary>
    ''' Defaults to False, so a result that is built or received without this element reads as not
    ''' successful.
    ''' </summary>
    Private isSuccessField As Boolean
    
    ''' <summary>
    ''' Stays Nothing when unset, and XmlSerializer then writes no Message element at all, which
    ''' differs from an empty string producing an empty element.
    ''' </summary>
    Private messageField As String
    
    Public Property IsSuccess() As Boolean
        Get
            Return Me.isSuccessField
        End Get
        Set
            ' The incoming value is stored as is; there is no range, null or format check anywhere
            ' in these setters.
            Me.isSuccessField = value
        End Set
    End Property
    
    Public Property Message() As String
        Get
            Return Me.messageField
        End Get
        Set
            Me.messageField = value
        End Set
    End Property
End Class

''' <summary>
''' Carries a candidate password and a token as two plain strings. Both are written into the XML as
''' element text exactly as assigned, with no encoding or masking done by this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class VerifyPasswordPolicyRequestClass
    Inherits Object
    
    ''' <summary>
    ''' Not trimmed or checked here; Nothing omits the element while an empty string sends an empty
    ''' one, and the receiver may treat those two cases differently.
    ''' </summary>
    Private passwordField As String
    
    Private tokenField As String
    
    Public Property Password() As String
        Get
            Return Me.passwordField
        End Get
        Set
            Me.passwordField = value
        End Set
    End Property
    
    Public Property Token() As String
        Get
            Return Me.tokenField
        End Get
        Set
            Me.tokenField = value
        End Set
    End Property
End Class

''' <summary>
''' Pairs a 64-bit offset with a path string. Neither value is checked against the other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class UploadManagerInfo
    Inherits Object
    
    ''' <summary>
    ''' Long rather than Integer lets the offset go past 2,147,483,647, the Integer maximum; for
    ''' example, 3,000,000,000 fits here but would overflow an Integer field.
    ''' </summary>
    Private offsetField As Long
    
    ''' <summary>
    ''' The path text is passed through unchanged; no separator style, root or length is enforced.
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
''' Returns an integer ID together with a success flag. When the reply omits CommFormID,
''' deserialization leaves it at 0, so IsSuccess is the field to check before relying on the ID.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class SetCommunityFormClassResponse
    Inherits Object
    
    ''' <summary>
    ''' Same element name, CommFormID, as in SetCommunityFormClassRequest, so both classes share
    ''' that part of the wire format.
    ''' </summary>
    Private commFormIDField As Integer
    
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
''' Five independent settings. XmlSerializer writes value-type members even at their default, so a
''' caller that never sets Include or Propagate still sends false for them, and SiteID and
''' CommFormID go out as 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class SetCommunityFormClassRequest
    Inherits Object
    
    Private commFormIDField As Integer
    
    Private siteIDField As Integer
    
    ''' <summary>
    ''' The GUID is kept as text, so its format (braces, hyphens, letter case) is whatever the
    ''' caller supplies; nothing here parses or normalises it.
    ''' </summary>
    Private documentTypeGUIDField As String
    
    ''' <summary>
    ''' False unless set; there is no way in this class to send "not specified" as opposed to false.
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
''' Single-field request. An unset ObjectID is sent as 0, which the receiver cannot tell apart from
''' a real ID of 0.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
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
''' Names a source object and a destination, each given as a type string plus an integer ID. The
''' lower-case property names become the XML element names, and XML names are case-sensitive, so
''' renaming them to PascalCase would change the elements the service reads.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class copyObjSubmitRequest
    Inherits Object
    
    ''' <summary>
    ''' Free text; no list of allowed type names is enforced, so a misspelt type only shows up on
    ''' the receiving side.
    ''' </summary>
    Private copyingIdTypeField As String
    
    Private copyingIdField As Integer
    
    ''' <summary>
    ''' Separate from copyingIdType, so source and destination may name different kinds of object;
    ''' nothing here requires them to match.
    ''' </summary>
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
''' Describes a link entry: description and URL text, a community flag, a patient ID, a target given
''' as a type string plus an ID, and a propagate flag. The three value-type fields are sent even
''' when left at their defaults.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class UploadDocumentLinkSubmitRequest
    Inherits Object
    
    Private descriptionField As String
    
    ''' <summary>
    ''' The XML element takes its name from the property URL, not from this field, so renaming the
    ''' field has no effect on the wire.
    ''' </summary>
    Private uRLField As String
    
    Private isCommunityFileField As Boolean
    
    ''' <summary>
    ''' Defaults to 0 and is sent as 0 when unset, in the same way as ObjectId further down.
    ''' </summary>
    Private patientIdField As Integer
    
    Private idTypeField As String
    
    Private objectIdField As Integer
    
    Private propagateField As Boolean
    
    Public Property Description() As String
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Any string is accepted; it is not checked as a well-formed URI.
    ''' </summary>
    Public Property URL() As String
        Get
            Return Me.uRLField
        End Get
        Set
            Me.uRLField = value
        End Set
    End Property
    
    Public Property IsCommunityFile() As Boolean
        Get
            Return Me.isCommunityFileField
        End Get
        Set
            Me.isCommunityFileField = value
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
    
    Public Property IdType() As String
        Get
            Return Me.idTypeField
        End Get
        Set
            Me.idTypeField = value
        End Set
    End Property
    
    Public Property ObjectId() As Integer
        Get
            Return Me.objectIdField
        End Get
        Set
            Me.objectIdField = value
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
''' Same shape as copyObjSubmitRequest, but the element names are movingIdType and movingId instead
''' of copyingIdType and copyingId, so the two classes cannot be swapped on the wire even though
''' their fields line up.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class moveObjSubmitRequest
    Inherits Object
    
    ''' <summary>
    ''' Free text, as with the copy request; the integer ID is only meaningful together with this
    ''' type string.
    ''' </summary>
    Private movingIdTypeField As String
    
    Private movingIdField As Integer
    
    Private toIdTypeField As String
    
    Private toIdField As Integer
    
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
''' Identifies an object by type and ID and gives its new name plus container, site and include-all
''' settings. Casing is mixed on purpose for the wire: IDType, ID and NewName are PascalCase, while
''' commFileContainerName, siteId and includeAll are camelCase, and each element name follows its
''' property exactly.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class RenameObjRequestClass
    Inherits Object
    
    Private iDTypeField As String
    
    Private idField As Integer
    
    ''' <summary>
    ''' Passed through unchanged; an empty string or Nothing is not rejected here.
    ''' </summary>
    Private newNameField As String
    
    Private commFileContainerNameField As String
    
    Private siteIdField As Integer
    
    ''' <summary>
    ''' Sent as false unless set, since Boolean members are always written.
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
    
    Public Property ID() As Integer
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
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
''' Carries the same targeting fields as RenameObjRequestClass without NewName, but here the type
''' and ID elements are idType and id in lower case. Because XML names are case-sensitive, an
''' instance of one class will not deserialize cleanly as the other.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class deleteObjSubmitRequest
    Inherits Object
    
    Private idTypeField As String
    
    Private idField As Integer
    
    Private commFileContainerNameField As String
    
    ''' <summary>
    ''' Integer here, sent as 0 when unset.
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
''' Has no members, so it serializes as an empty element. It is the declared type of Image.Palette.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class ColorPalette
    Inherits Object
    
End Class

''' <summary>
''' Inside namespace ValbeFen this name hides System.MarshalByRefObject, so unqualified references
''' in this namespace bind to this empty class. XmlInclude(GetType(Image)) registers Image as a
''' known derived type. The serializer can then write or read an Image, marked with xsi:type,
''' wherever a MarshalByRefObject is declared. MustInherit means no instance of this class itself
''' can be created.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(Image)),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public MustInherit Class MarshalByRefObject
    Inherits Object
    
End Class

''' <summary>
''' MustInherit, so neither New Image nor XmlSerializer can create one directly, and deserializing
''' needs xsi:type naming a concrete subclass. It inherits the local MarshalByRefObject, which is
''' what the XmlInclude on that class refers to.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public MustInherit Class Image
    Inherits MarshalByRefObject
    
    ''' <summary>
    ''' Typed as Object, so XmlSerializer writes the runtime type via xsi:type. A value of a type
    ''' the serializer does not know about, beyond primitives such as strings and numbers, makes
    ''' serialization throw.
    ''' </summary>
    Private tagField As Object
    
    ''' <summary>
    ''' Nothing omits the Palette element; an assigned ColorPalette writes an empty element, because
    ''' that class has no members.
    ''' </summary>
    Private paletteField As ColorPalette
    
    Public Property Tag() As Object
        Get
            Return Me.tagField
        End Get
        Set
            Me.tagField = value
        End Set
    End Property
    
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
''' Reports a lock state and who holds it. The user ID is a String here, unlike the Integer IDs in
''' most other classes in this file, so comparing it with a numeric ID needs a conversion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class ToggleLockReturn
    Inherits Object
    
    ''' <summary>
    ''' False by default, so a reply missing this element reads as unlocked.
    ''' </summary>
    Private isLockedField As Boolean
    
    Private lockedByUsernameField As String
    
    ''' <summary>
    ''' Text, not a number; "42" and "042" are different values to a string comparison.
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
''' Flat audit record: action and source text, CUID with CUUsername, site, patient, referral and the
''' affected object. Site, patient and referral each travel as an integer ID alongside a text form.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class AuditParams
    Inherits Object
    
    Private actionField As String
    
    Private sourceField As String
    
    ''' <summary>
    ''' Integer defaulting to 0, kept beside CUUsername with nothing tying the two together.
    ''' </summary>
    Private cUIDField As Integer
    
    Private cUUsernameField As String
    
    Private siteIDField As Integer
    
    Private siteNameField As String
    
    Private patientIDField As Integer
    
    ''' <summary>
    ''' The visible ID is sent independently of PatientID; nothing keeps the two consistent, so a
    ''' caller must set both from the same source.
    ''' </summary>
    Private patientVisibleIDField As String
    
    Private referralIDField As Integer
    
    ''' <summary>
    ''' Like PatientVisibleID, this string is unrelated in code to the integer ReferralID.
    ''' </summary>
    Private referralVisibleIDField As String
    
    Private objectTypeField As String
    
    Private objectIDField As Integer
    
    ''' <summary>
    ''' Free-form extra text; no structure is imposed.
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
''' One reading: a Double value, a timestamp kept as text rather than Date, and a colour string.
''' Because TimeStamp is a String, XmlSerializer does no date formatting or time-zone conversion,
''' and the text sent is exactly what was stored.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class releventGlucoseVitals
    Inherits Object
    
    ''' <summary>
    ''' Defaults to 0, which is written out and so cannot be told apart from a measured zero.
    ''' </summary>
    Private valueField As Double
    
    Private timeStampField As String
    
    Private colorField As String
    
    Public Property Value() As Double
        Get
            Return Me.valueField
        End Get
        Set
            ' Inside this setter, value is the implicit setter parameter, which hides the property
            ' of the same name, so this stores the incoming number rather than reading the
            ' property back.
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
    
    ''' <summary>
    ''' Free text; no colour format is checked.
    ''' </summary>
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
''' Most readings are Strings, so a missing reading can be Nothing (no element) and a number keeps
''' whatever text it was given, for example "120" or "120.0". Only alertFactor (Integer), dt (Date)
''' and Glucose (array) are typed. The twelve reading strings, NIBPSys through A1C1, each have a
''' matching ...Color string; CreatedDate does not.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class VitalValues
    Inherits Object
    
    Private nIBPSysField As String
    
    Private nIBPDiaField As String
    
    Private pulseField As String
    
    Private sPO2Field As String
    
    Private ppField As String
    
    Private heartRateField As String
    
    ''' <summary>
    ''' A text timestamp that sits beside the typed dt field; the two are set separately and nothing
    ''' keeps them in step.
    ''' </summary>
    Private createdDateField As String
    
    ''' <summary>
    ''' Integer defaulting to 0, which is sent even when no alert value was set.
    ''' </summary>
    Private alertFactorField As Integer
    
    Private respirationField As String
    
    ''' <summary>
    ''' Celsius and Fahrenheit are independent strings with no conversion between them; setting
    ''' TemperatureC to "37" leaves TemperatureF as it was, not "98.6".
    ''' </summary>
    Private temperatureCField As String
    
    Private temperatureFField As String
    
    ''' <summary>
    ''' Kilograms and pounds are also independent; 70 kg would be about 154.3 lb, but only if the
    ''' caller fills WeightLBS itself.
    ''' </summary>
    Private weightKGSField As String
    
    Private weightLBSField As String
    
    Private a1C1Field As String
    
    ''' <summary>
    ''' Unset, this is Date.MinValue, and XmlSerializer writes it like any other Date instead of
    ''' leaving it out.
    ''' </summary>
    Private dtField As Date
    
    ''' <summary>
    ''' Nothing omits the Glucose element, while an empty array writes an empty wrapper; each entry
    ''' is written as a releventGlucoseVitals child.
    ''' </summary>
    Private glucoseField() As releventGlucoseVitals
    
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
    
    Public Property Glucose() As releventGlucoseVitals()
        Get
            Return Me.glucoseField
        End Get
        Set
            ' Stores the caller's array reference directly, so later changes to that array's
            ' elements show through this property.
            Me.glucoseField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Colour strings are as free-form as the readings they pair with; nothing links a colour to
    ''' its value.
    ''' </summary>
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
''' A patient ID plus a date range. Nothing checks that rangeFrom is before rangeTo, and unset dates
''' go out as Date.MinValue.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class PatientVitalsRequest
    Inherits Object
    
    Private patientIDField As Integer
    
    ''' <summary>
    ''' XmlSerializer writes a Date according to its Kind: a Utc value ends in Z, a Local value
    ''' carries the machine's offset, and an Unspecified value carries none. The same clock time can
    ''' therefore reach the receiver as different instants.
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
''' One referral row: integer id, name text and a Date. The lower-case names id and name are the XML
''' element names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class PatientReferrals
    Inherits Object
    
    Private idField As Integer
    
    Private nameField As String
    
    ''' <summary>
    ''' Sent as Date.MinValue when never set, not omitted.
    ''' </summary>
    Private updatedDtField As Date
    
    Public Property id() As Integer
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    Public Property updatedDt() As Date
        Get
            Return Me.updatedDtField
        End Get
        Set
            Me.updatedDtField = value
        End Set
    End Property
End Class

''' <summary>
''' Single patient ID; 0 is sent when unset.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class PatientReferralsRequest
    Inherits Object
    
    Private patientIdField As Integer
    
    Public Property patientId() As Integer
        Get
            Return Me.patientIdField
        End Get
        Set
            Me.patientIdField = value
        End Set
    End Property
End Class

''' <summary>
''' One row of id, name and siteID; the casing of siteID differs from siteId in other classes, and
''' XML treats those as different element names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class SpecialistPatients
    Inherits Object
    
    Private idField As Integer
    
    Private nameField As String
    
    Private siteIDField As Integer
    
    Public Property id() As Integer
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    Public Property name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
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
''' Two integer keys, both sent as 0 when left unset.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class SpecialistPatientAccessRequest
    Inherits Object
    
    Private siteIdField As Integer
    
    Private userIdField As Integer
    
    Public Property siteId() As Integer
        Get
            Return Me.siteIdField
        End Get
        Set
            Me.siteIdField = value
        End Set
    End Property
    
    Public Property userId() As Integer
        Get
            Return Me.userIdField
        End Get
        Set
            Me.userIdField = value
        End Set
    End Property
End Class

''' <summary>
''' Availability window. The days are one string, so how several days are encoded is up to the two
''' ends. Hours and dates are separate Date fields.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class AddAvailabilityRequest
    Inherits Object
    
    Private daysField As String
    
    ''' <summary>
    ''' A time of day carried in a full Date, so the date part is whatever the caller left in it and
    ''' is serialized too.
    ''' </summary>
    Private hourStartField As Date
    
    Private hourEndField As Date
    
    ''' <summary>
    ''' Nothing checks dateStart against dateEnd or hourStart against hourEnd.
    ''' </summary>
    Private dateStartField As Date
    
    Private dateEndField As Date
    
    ''' <summary>
    ''' A Double, so fractional minutes are accepted; a value such as 330 or 345 is passed through
    ''' unchanged, and nothing here fixes its sign or range.
    ''' </summary>
    Private timeZoneOffsetMinutesField As Double
    
    Public Property days() As String
        Get
            Return Me.daysField
        End Get
        Set
            Me.daysField = value
        End Set
    End Property
    
    Public Property hourStart() As Date
        Get
            Return Me.hourStartField
        End Get
        Set
            Me.hourStartField = value
        End Set
    End Property
    
    Public Property hourEnd() As Date
        Get
            Return Me.hourEndField
        End Get
        Set
            Me.hourEndField = value
        End Set
    End Property
    
    Public Property dateStart() As Date
        Get
            Return Me.dateStartField
        End Get
        Set
            Me.dateStartField = value
        End Set
    End Property
    
    Public Property dateEnd() As Date
        Get
            Return Me.dateEndField
        End Get
        Set
            Me.dateEndField = value
        End Set
    End Property
    
    Public Property timeZoneOffsetMinutes() As Double
        Get
            Return Me.timeZoneOffsetMinutesField
        End Get
        Set
            Me.timeZoneOffsetMinutesField = value
        End Set
    End Property
End Class

''' <summary>
''' Error flag plus message text. Its default of False means no error, the opposite sense from the
''' IsSuccess flags elsewhere.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class DeleteAvailabilityClassResponse
    Inherits Object
    
    Private errorField As Boolean
    
    Private msgField As String
    
    ''' <summary>
    ''' Brackets are needed because Error is a Visual Basic keyword; the XML element is still named
    ''' error.
    ''' </summary>
    Public Property [error]() As Boolean
        Get
            Return Me.errorField
        End Get
        Set
            Me.errorField = value
        End Set
    End Property
    
    Public Property msg() As String
        Get
            Return Me.msgField
        End Get
        Set
            Me.msgField = value
        End Set
    End Property
End Class

''' <summary>
''' Single integer key; 0 is sent when unset.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class DeleteAvailabilityRequest
    Inherits Object
    
    Private editAppointmentIdField As Integer
    
    Public Property editAppointmentId() As Integer
        Get
            Return Me.editAppointmentIdField
        End Get
        Set
            Me.editAppointmentIdField = value
        End Set
    End Property
End Class

''' <summary>
''' An appointment ID and a status colour string. The colour is free text and is not checked against
''' any palette.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class schedulerSetAppointmentStatusRequestClass
    Inherits Object
    
    Private appointmentIdField As Integer
    
    Private statusColorField As String
    
    Public Property AppointmentId() As Integer
        Get
            Return Me.appointmentIdField
        End Get
        Set
            Me.appointmentIdField = value
        End Set
    End Property
    
    Public Property StatusColor() As String
        Get
            Return Me.statusColorField
        End Get
        Set
            Me.statusColorField = value
        End Set
    End Property
End Class

''' <summary>
''' Carries only the time-zone offset, a Double with no range check.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class schedulerCUAvailabilityrequestclass
    Inherits Object
    
    Private timeZoneOffsetMinutesField As Double
    
    Public Property timeZoneOffsetMinutes() As Double
        Get
            Return Me.timeZoneOffsetMinutesField
        End Get
        Set
            Me.timeZoneOffsetMinutesField = value
        End Set
    End Property
End Class

''' <summary>
''' Site, calendar position, offset, sub-site flag, patient and referral. Unlike most classes in
''' this file, siteId is a String here, so an ID of 12 must be sent as "12".
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class schedulerCUAvailabalSpecialistsRequest
    Inherits Object
    
    Private siteIdField As String
    
    Private monthField As Integer
    
    Private timeZoneOffsetMinutesField As Double
    
    Private includeSubSitesField As Boolean
    
    ''' <summary>
    ''' A text date sent alongside separate integer day, month and year fields; nothing keeps them
    ''' in agreement, and values such as month 13 or day 0 pass through unchecked.
    ''' </summary>
    Private dateField As String
    
    Private dayField As Integer
    
    Private patientIdField As Integer
    
    Private referralIdField As Integer
    
    Private yearField As Integer
    
    Public Property siteId() As String
        Get
            Return Me.siteIdField
        End Get
        Set
            Me.siteIdField = value
        End Set
    End Property
    
    Public Property month() As Integer
        Get
            Return Me.monthField
        End Get
        Set
            Me.monthField = value
        End Set
    End Property
    
    Public Property timeZoneOffsetMinutes() As Double
        Get
            Return Me.timeZoneOffsetMinutesField
        End Get
        Set
            Me.timeZoneOffsetMinutesField = value
        End Set
    End Property
    
    Public Property includeSubSites() As Boolean
        Get
            Return Me.includeSubSitesField
        End Get
        Set
            Me.includeSubSitesField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Brackets are needed because Date is a Visual Basic keyword; the element name remains date.
    ''' </summary>
    Public Property [date]() As String
        Get
            Return Me.dateField
        End Get
        Set
            Me.dateField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Bracketing an identifier that is not reserved is also allowed and leaves the name as day,
    ''' both here and in the XML.
    ''' </summary>
    Public Property [day]() As Integer
        Get
            Return Me.dayField
        End Get
        Set
            Me.dayField = value
        End Set
    End Property
    
    Public Property patientId() As Integer
        Get
            Return Me.patientIdField
        End Get
        Set
            Me.patientIdField = value
        End Set
    End Property
    
    Public Property referralId() As Integer
        Get
            Return Me.referralIdField
        End Get
        Set
            Me.referralIdField = value
        End Set
    End Property
    
    Public Property year() As Integer
        Get
            Return Me.yearField
        End Get
        Set
            Me.yearField = value
        End Set
    End Property
End Class

''' <summary>
''' Site, specialty and patient keys, all Integer and sent as 0 when unset. PatientID is PascalCase
''' while the other two are camelCase, and each element name follows its property's casing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class schedulerCUAvailabalReferralSpecialistsRequest
    Inherits Object
    
    Private siteIdField As Integer
    
    Private specialtyIDField As Integer
    
    Private patientIDField As Integer
    
    Public Property siteId() As Integer
        Get
            Return Me.siteIdField
        End Get
        Set
            Me.siteIdField = value
        End Set
    End Property
    
    Public Property specialtyID() As Integer
        Get
            Return Me.specialtyIDField
        End Get
        Set
            Me.specialtyIDField = value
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
End Class

''' <summary>
''' Single site key, typed Integer here in contrast to the String siteId used by
''' schedulerCUAvailabalSpecialistsRequest.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class singleSiteSpecialistRequest
    Inherits Object
    
    Private siteIdField As Integer
    
    Public Property siteId() As Integer
        Get
            Return Me.siteIdField
        End Get
        Set
            Me.siteIdField = value
        End Set
    End Property
End Class

''' <summary>
''' A specialist ID as text plus a time-zone offset; as elsewhere, the offset is a Double that is
''' neither rounded nor range-checked.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://clinicservice.example/")>  _
Public Class schedulerSpecialistsAvailRequest
    Inherits Object
    
    ''' <summary>
    ''' A String, so numeric-looking IDs keep any leading zeros or spaces exactly as given.
    ''' </summary>
    Private specialistIdField As String
    
    Private timeZoneOffsetMinutesField As Double
    
    Public Property specialistId() As String
        Get
            Return Me.specialistIdField
        End Get
        Set
            Me.specialistIdField = value
        End Set
    End Property
    
    Public Property timeZoneOffsetMinutes() As Double
        Get
            Return Me.timeZoneOffsetMinutesField
        End Get
        Set
            Me.timeZoneOffsetMinutesField = value
        End Set
    End Property
End Class

End Namespace
