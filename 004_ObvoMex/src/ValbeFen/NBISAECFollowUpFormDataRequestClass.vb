' Declares the XML shapes of several form submissions, a patient lookup and its response, and a
' signer's name, all read and written by XmlSerializer. Each submission pairs a base class holding
' patient, document, referral and site numbers and an IsFinal flag with a derived class that adds
' an Answers array. Each answer carries a field id, a value and a section id, all as text.
' XmlInclude on each base lets a derived instance pass where the base type is declared. Every
' property only stores and returns its field, so any check on ids or answers is left to the
' caller.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ValbeFen
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class NBISAECFollowUpFormAnswers
        
        ''' <summary>
        ''' Names the stored field an answer fills. As with Value and SectionId, a Nothing string
        ''' makes XmlSerializer leave the element out, while an empty string is written as an empty
        ''' element.
        ''' </summary>
        Private dbFieldIdField As String
        
        Private valueField As String
        
        Private sectionIdField As String
        
        '''<remarks/>
        Public Property DbFieldId() As String
            Get
                Return Me.dbFieldIdField
            End Get
            Set
                Me.dbFieldIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Value() As String
            Get
                ' Holds every answer as text, so a number, date or check state must be formatted
                ' by the caller and parsed back by the reader; no conversion happens here.
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SectionId() As String
            Get
                ' Nothing ties SectionId to DbFieldId, so two answers with the same field id in
                ' one array are both sent as given.
                Return Me.sectionIdField
            End Get
            Set
                Me.sectionIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NBISAECFollowUpFormDataRequestClass))>  _
    Partial Public Class NBISAECFollowUpFormDataRequestBaseClass
        
        ''' <summary>
        ''' These ids are plain Integer, unlike the nullable ID of DocumentTypeInfo. An unset id
        ''' stays 0 and is still written, e.g. &lt;PatientId&gt;0&lt;/PatientId&gt;, so a reader
        ''' cannot tell an unset id from a real zero.
        ''' </summary>
        Private patientIdField As Integer
        
        Private documentIdField As Integer
        
        Private referralIdField As Integer
        
        Private siteIdField As Integer
        
        ''' <summary>
        ''' IsFinal defaults to False and appears in the XML as lowercase true or false.
        ''' </summary>
        Private isFinalField As Boolean
        
        '''<remarks/>
        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                Me.patientIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set
                Me.documentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferralId() As Integer
            Get
                Return Me.referralIdField
            End Get
            Set
                Me.referralIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SiteId() As Integer
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsFinal() As Boolean
            Get
                Return Me.isFinalField
            End Get
            Set
                ' No setter here checks its value, so zero or negative ids are passed on
                ' unchanged.
                Me.isFinalField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class NBISAECFollowUpFormDataRequestClass
        Inherits NBISAECFollowUpFormDataRequestBaseClass
        
        ''' <summary>
        ''' Inherited members are written before the derived class's own members, so the XML lists
        ''' PatientId, DocumentId, ReferralId, SiteId and IsFinal, then Answers.
        ''' </summary>
        Private answersField() As NBISAECFollowUpFormAnswers
        
        '''<remarks/>
        Public Property Answers() As NBISAECFollowUpFormAnswers()
            Get
                ' The getter returns the stored array itself, so changing an element through it
                ' changes this request's answers.
                Return Me.answersField
            End Get
            Set
                ' With no XmlArrayItem name given, each element is written as an
                ' NBISAECFollowUpFormAnswers child inside one Answers element. Three answers give
                ' three such children, an empty array gives an empty Answers element, and Nothing
                ' gives no element.
                Me.answersField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class SANEFormAnswers
        
        ''' <summary>
        ''' Has the same three text fields as the other answer types but is a distinct XML type, so
        ''' its instances cannot go into the other requests' Answers arrays.
        ''' </summary>
        Private dbFieldIdField As String
        
        Private valueField As String
        
        Private sectionIdField As String
        
        '''<remarks/>
        Public Property DbFieldId() As String
            Get
                Return Me.dbFieldIdField
            End Get
            Set
                Me.dbFieldIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SectionId() As String
            Get
                Return Me.sectionIdField
            End Get
            Set
                Me.sectionIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SANEFormDataRequestClass))>  _
    Partial Public Class SANEFormDataRequestBaseClass
        
        ''' <summary>
        ''' Its XmlInclude names SANEFormDataRequestClass. A derived instance declared as this base
        ''' is therefore written with an xsi:type naming the derived type and is read back as that
        ''' type.
        ''' </summary>
        Private patientIdField As Integer
        
        Private documentIdField As Integer
        
        Private referralIdField As Integer
        
        Private siteIdField As Integer
        
        Private isFinalField As Boolean
        
        '''<remarks/>
        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                Me.patientIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set
                Me.documentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferralId() As Integer
            Get
                Return Me.referralIdField
            End Get
            Set
                Me.referralIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SiteId() As Integer
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsFinal() As Boolean
            Get
                Return Me.isFinalField
            End Get
            Set
                ' Setting IsFinal changes only this flag; nothing in these classes locks the
                ' answers once it is True.
                Me.isFinalField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class SANEFormDataRequestClass
        Inherits SANEFormDataRequestBaseClass
        
        ''' <summary>
        ''' This Answers array is the only member the derived SANE request adds. If a read-back
        ''' request has no Answers element, the property stays Nothing, so a loop over it needs a
        ''' Nothing check.
        ''' </summary>
        Private answersField() As SANEFormAnswers
        
        '''<remarks/>
        Public Property Answers() As SANEFormAnswers()
            Get
                Return Me.answersField
            End Get
            Set
                Me.answersField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class FormSigningInfo
        
        ''' <summary>
        ''' The only field is a free-text name. Nothing requires it to be filled, and a Nothing
        ''' value leaves its element out of the XML.
        ''' </summary>
        Private nameOfPersonFillingOutFormField As String
        
        '''<remarks/>
        Public Property NameOfPersonFillingOutForm() As String
            Get
                Return Me.nameOfPersonFillingOutFormField
            End Get
            Set
                Me.nameOfPersonFillingOutFormField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class MAIDAnswers
        
        ''' <summary>
        ''' The element name inside a MAID request's Answers is MAIDAnswers, taken from this class
        ''' name because no item name is set.
        ''' </summary>
        Private dbFieldIdField As String
        
        Private valueField As String
        
        Private sectionIdField As String
        
        '''<remarks/>
        Public Property DbFieldId() As String
            Get
                Return Me.dbFieldIdField
            End Get
            Set
                Me.dbFieldIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SectionId() As String
            Get
                Return Me.sectionIdField
            End Get
            Set
                Me.sectionIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MAIDRequestClass))>  _
    Partial Public Class MAIDRequestBaseClass
        
        ''' <summary>
        ''' PatientId, ReferralId and DocumentId here have the same names and types as in
        ''' GetPatientMAIDInfoByVisibleIdResponseClass, so a lookup's result can be copied straight
        ''' across before the answers are filled.
        ''' </summary>
        Private patientIdField As Integer
        
        Private documentIdField As Integer
        
        Private referralIdField As Integer
        
        Private siteIdField As Integer
        
        Private isFinalField As Boolean
        
        '''<remarks/>
        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                Me.patientIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set
                Me.documentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferralId() As Integer
            Get
                Return Me.referralIdField
            End Get
            Set
                Me.referralIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SiteId() As Integer
            Get
                Return Me.siteIdField
            End Get
            Set
                Me.siteIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsFinal() As Boolean
            Get
                Return Me.isFinalField
            End Get
            Set
                Me.isFinalField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class MAIDRequestClass
        Inherits MAIDRequestBaseClass
        
        ''' <summary>
        ''' XmlSerializer keeps array order in both directions, so index 0 here is the first
        ''' MAIDAnswers element in the XML.
        ''' </summary>
        Private answersField() As MAIDAnswers
        
        '''<remarks/>
        Public Property Answers() As MAIDAnswers()
            Get
                Return Me.answersField
            End Get
            Set
                Me.answersField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class GetPatientMAIDInfoByVisibleIdResponseClass
        
        ''' <summary>
        ''' The declaration order here is PatientId, ReferralId, DocumentId, unlike the request
        ''' bases. When this response is written, ReferralId therefore comes before DocumentId.
        ''' </summary>
        Private patientIdField As Integer
        
        Private referralIdField As Integer
        
        Private documentIdField As Integer
        
        '''<remarks/>
        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set
                ' If a received response lacks an element, its Integer stays 0, the same as a real
                ' 0.
                Me.patientIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferralId() As Integer
            Get
                Return Me.referralIdField
            End Get
            Set
                Me.referralIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DocumentId() As Integer
            Get
                Return Me.documentIdField
            End Get
            Set
                Me.documentIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class GetPatientIdByVisibleIdRequestClass
        
        ''' <summary>
        ''' The lookup's only input, kept as text so leading zeros or letters in the id survive. A
        ''' Nothing value sends a request with no VisibleId element.
        ''' </summary>
        Private visibleIdField As String
        
        '''<remarks/>
        Public Property VisibleId() As String
            Get
                Return Me.visibleIdField
            End Get
            Set
                Me.visibleIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/")>  _
    Partial Public Class PreOpQuestionnaireRequestClass
        Inherits PreOpQuestionnaireRequestBaseClass
        
        ''' <summary>
        ''' Follows the same base-plus-Answers pattern as the other requests, with its answers typed
        ''' PreOpQAnswers.
        ''' </summary>
        Private answersField() As PreOpQAnswers
        
        '''<remarks/>
        Public Property Answers() As PreOpQAnswers()
            Get
                Return Me.answersField
            End Get
            Set
                ' Assigning an array replaces the whole list, so adding one answer means building
                ' a longer array and setting it here.
                Me.answersField = value
            End Set
        End Property
    End Class
End Namespace
