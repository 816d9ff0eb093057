' Holds one patient record as a plain XML-serializable shape. Each public property reads or writes
' its private backing field with no checks. The serializer writes each property as an element
' named exactly like it, inside the namespace set on the type.
#Region "Android patients"


Namespace ValbeFen
''' <summary>
''' The XmlType attribute fixes the XML namespace. Serializable lets binary formatting copy the
''' private fields. Renaming either the properties or the fields therefore changes a serialized
''' form.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class AndroidPatientsInfo
    ''' <summary>
    ''' An unset ID reads 0 and is still written, so 0 cannot be told apart from a missing value.
    ''' </summary>
    Private serverPatientIDField As Integer

    Private firstnameField As String

    Private lastnameField As String

    Private visibleIDField As String

    ''' <summary>
    ''' Kept as text rather than a Date, so whatever string arrives passes through unparsed. Left
    ''' unset it stays Nothing, and the serializer then omits its element.
    ''' </summary>
    Private create_dtField As String

    Public Property ServerPatientID() As Integer
        Get
            Return Me.serverPatientIDField
        End Get
        Set(ByVal value As Integer)
            Me.serverPatientIDField = value
        End Set
    End Property

    Public Property Firstname() As String
        Get
            Return Me.firstnameField
        End Get
        Set(ByVal value As String)
            Me.firstnameField = value
        End Set
    End Property

    Public Property Lastname() As String
        Get
            Return Me.lastnameField
        End Get
        Set(ByVal value As String)
            Me.lastnameField = value
        End Set
    End Property

    Public Property VisibleID() As String
        Get
            Return Me.visibleIDField
        End Get
        Set(ByVal value As String)
            Me.visibleIDField = value
        End Set
    End Property

    Public Property Create_dt() As String
        Get
            Return Me.create_dtField
        End Get
        Set(ByVal value As String)
            Me.create_dtField = value
        End Set
    End Property

End Class
End Namespace

#End Region
