' Pairs a numeric specialty ID with its name for XML transport, as plain accessors. An unset ID is
' sent as 0 and an unset name is omitted.
#Region "Specialties"


Namespace ValbeFen
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://miteren.net/"), _
 Serializable()> _
    Public Class SpecialtyInfo
    Private specialtyIDField As Integer

    Private nameField As String

    Public Property SpecialtyID() As Integer
        Get
            Return Me.specialtyIDField
        End Get
        Set(ByVal value As Integer)
            Me.specialtyIDField = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            Me.nameField = value
        End Set
    End Property

End Class
End Namespace

#End Region
