' The service's data types that the proxy names and no file holds; members only where the
' programs read them. The XmlType namespace is the one the service writes the members in.
Namespace ValbeFen

    ''' <summary>
    ''' XmlSerializer matches elements by both name and namespace, and this type and the five later
    ''' types in the same namespace differ from the rest; an element in the wrong namespace is
    ''' skipped and its member keeps its default.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecare.example/")>  _
    Public Class AndroidAuthClassResponse
        ''' <summary>
        ''' A missing or skipped element leaves this False, the same value an explicit false from
        ''' the service gives.
        ''' </summary>
        Public Property Authenticated As Boolean
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetCurrentUserClassResponse
        ''' <summary>
        ''' Left at 0 when the response has no such element, so 0 cannot be told apart from a
        ''' missing value.
        ''' </summary>
        Public Property UserID As Integer
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetObjectContentsClassResponse
        ''' <summary>
        ''' Stays Nothing when the element is absent, so code looping over it must check for Nothing
        ''' first; each item is read as an ObjectInfo.
        ''' </summary>
        Public Property ContainedObjects As ObjectInfo()
    End Class

    ''' <summary>
    ''' Property names must match the element names the service writes, since no XmlElement
    ''' attributes rename them.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class ObjectInfo
        Public Property ObjectID As Integer
        Public Property Name As String
        Public Property PatientID As Integer
        Public Property PatientName As String
        Public Property PatientVisibleID As String
        ''' <summary>
        ''' Kept as the service's text; nothing here parses it as a date, so its format is whatever
        ''' the service sends.
        ''' </summary>
        Public Property CreatedDate As String
        Public Property SiteName As String
        Public Property SiteID As Integer
    End Class

    ''' <summary>
    ''' Values travel as the member names; an incoming value other than Zoom or Other makes
    ''' deserialization throw rather than fall back to a default.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Enum VMeetingType
        Zoom
        Other
    End Enum

    ''' <summary>
    ''' XmlInclude lets a derived instance be written or read where this base type is declared,
    ''' tagged with xsi:type; without it, serializing one through the base type throws.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NBISAECIntakeFormDataRequestClass))>  _
    Public Class NBISAECIntakeFormDataRequestBaseClass
    End Class

    ''' <summary>
    ''' Adds no members, so it serializes as an empty element whose xsi:type names this class
    ''' instead of the base.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class NBISAECIntakeFormDataRequestClass
        Inherits NBISAECIntakeFormDataRequestBaseClass
    End Class

    ''' <summary>
    ''' XmlSerializer skips unknown child elements, so this and the other memberless types below
    ''' accept any response body and keep nothing from it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class CategoriesResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class ClaimShareClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetAllClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetAssignedReferralCountClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetNewDocumentTypesClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetObjectInfoClassResponse : End Class

    ''' <summary>
    ''' A request type with no members, so it is sent as an element without children.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetPatientIdByVisibleIdInSiteRequestClass : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetPatientNBISAECInfoByVisibleIdResponseClass : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetReviewSessionSettingsClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class GetSitesClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecare.example/")>  _
    Public Class GetSpecialtiesResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecare.example/")>  _
    Public Class GetSpecialtyTreeClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecare.example/")>  _
    Public Class GetUsersClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecare.example/")>  _
    Public Class JSTreeClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class SearchForPatientClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://telecare.example/")>  _
    Public Class SyncPatientsDownClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class WebServiceResponse : End Class

    ''' <summary>
    ''' With no TypeName given, the XML type name is the class name as written, lower-case start
    ''' included.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class getSitesCountInfoClassResponse : End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miteren.net/")>  _
    Public Class getTokenOwnerClassResponse : End Class

End Namespace
