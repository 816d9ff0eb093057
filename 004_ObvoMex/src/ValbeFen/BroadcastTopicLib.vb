' Plain data shapes for patient topics. Request objects carry what a caller sends to list topics,
' to list or save a topic's messages, to toggle a topic's status, and to save a topic or a
' broadcast. Response objects carry topic rows, message rows and print headers back. Each class is
' private backing fields behind public read/write properties, with no validation and no behavior,
' so values are whatever the caller or XmlSerializer put there. All classes share one XML
' namespace through XmlTypeAttribute, and their property names and types define the XML they read
' and write.
Imports System.Xml.Serialization

Namespace ValbeFen
    ''' <summary>
    ''' Request that selects topics by patient. PatientId is an Integer value type, so an unset
    ''' request still serializes it as 0 rather than leaving it out.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Get_PatientTopicsRequestClass
        Private patientIdField As Integer

        ''' <summary>
        ''' XmlSerializer uses public property names as element names by default. Renaming
        ''' PatientId, even only its casing, changes the XML this request produces and accepts.
        ''' </summary>
        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set(ByVal value As Integer)
                Me.patientIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request naming a single topic whose messages are wanted. TopicId is 0 when never assigned.
    ''' </summary>
    <Serializable()> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class Get_TopicMessagesRequestClass
        Private topicIdField As Integer

        Public Property TopicId() As Integer
            Get
                Return Me.topicIdField
            End Get
            Set(ByVal value As Integer)
                Me.topicIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries only the topic id. No target status travels in this object, so the request says
    ''' which topic but not which state it should take.
    ''' </summary>
    <Serializable()> _
    <System.Diagnostics.DebuggerStepThrough()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ToggleTopicStatusRequestClass
        Private topicIdField As Integer

        Public Property TopicId() As Integer
            Get
                Return Me.topicIdField
            End Get
            Set(ByVal value As Integer)
                Me.topicIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One message row within a topic. TopicId points back to the topic and TopicMessageId
    ''' identifies the row itself. AuthorUserId and IsMessageFrom_Patient are stored independently,
    ''' and nothing here checks that they agree.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class TopicMessagesResponseClass
        Private topicIdField As Integer
        Private topicMessageIdField As Integer
        Private authorUserIdField As Integer
        ''' <summary>
        ''' Kept per message row, so each row in a list repeats the patient id rather than relying
        ''' on the request that fetched it.
        ''' </summary>
        Private patientIdField As Integer
        Private messageField As String
        ''' <summary>
        ''' Plain text, not a date type, so the stamp travels exactly as the sender formatted it and
        ''' is never parsed here.
        ''' </summary>
        Private messageStampInfoField As String
        ''' <summary>
        ''' Boolean fields default to False, so a row whose value was never set reads as not from
        ''' the patient.
        ''' </summary>
        Private isMessageFrom_PatientField As Boolean

        Public Property TopicId() As Integer
            Get
                Return Me.topicIdField
            End Get
            Set(ByVal value As Integer)
                Me.topicIdField = value
            End Set
        End Property

        Public Property TopicMessageId() As Integer
            Get
                Return Me.topicMessageIdField
            End Get
            Set(ByVal value As Integer)
                Me.topicMessageIdField = value
            End Set
        End Property

        Public Property AuthorUserId() As Integer
            Get
                Return Me.authorUserIdField
            End Get
            Set(ByVal value As Integer)
                Me.authorUserIdField = value
            End Set
        End Property

        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set(ByVal value As Integer)
                Me.patientIdField = value
            End Set
        End Property

        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set(ByVal value As String)
                Me.messageField = value
            End Set
        End Property

        Public Property MessageStampInfo() As String
            Get
                Return Me.messageStampInfoField
            End Get
            Set(ByVal value As String)
                Me.messageStampInfoField = value
            End Set
        End Property

        Public Property IsMessageFrom_Patient() As Boolean
            Get
                Return Me.isMessageFrom_PatientField
            End Get
            Set(ByVal value As Boolean)
                Me.isMessageFrom_PatientField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Broadcast counterpart of TopicMessagesResponseClass. The single PatientId becomes two
    ''' arrays, one of ids and one of names, and the row key is BroadcastMessageId instead of
    ''' TopicMessageId.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class BroadcastedMessagesResponseClass
        Private topicIdField As Integer
        Private broadcastMessageIdField As Integer
        Private authorUserIdField As Integer
        ''' <summary>
        ''' Nothing ties this array's length or order to patientNamesField. Reading the two arrays
        ''' by matching index depends entirely on whoever fills both. A Nothing array is left out of
        ''' the XML by XmlSerializer.
        ''' </summary>
        Private patientIdsField() As Integer
        Private patientNamesField() As String
        Private messageField As String
        Private messageStampInfoField As String
        Private isMessageFrom_PatientField As Boolean

        Public Property TopicId() As Integer
            Get
                Return Me.topicIdField
            End Get
            Set(ByVal value As Integer)
                Me.topicIdField = value
            End Set
        End Property

        Public Property BroadcastMessageId() As Integer
            Get
                Return Me.broadcastMessageIdField
            End Get
            Set(ByVal value As Integer)
                Me.broadcastMessageIdField = value
            End Set
        End Property

        Public Property AuthorUserId() As Integer
            Get
                Return Me.authorUserIdField
            End Get
            Set(ByVal value As Integer)
                Me.authorUserIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored array itself, not a copy, so element changes a caller makes
        ''' afterwards show through this object.
        ''' </summary>
        Public Property PatientIds() As Integer()
            Get
                Return Me.patientIdsField
            End Get
            Set(ByVal value As Integer())
                Me.patientIdsField = value
            End Set
        End Property

        ''' <summary>
        ''' Set separately from PatientIds. Arrays of different lengths are accepted as they are,
        ''' with no check in either setter.
        ''' </summary>
        Public Property PatientNames() As String()
            Get
                Return Me.patientNamesField
            End Get
            Set(ByVal value As String())
                Me.patientNamesField = value
            End Set
        End Property

        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set(ByVal value As String)
                Me.messageField = value
            End Set
        End Property

        Public Property MessageStampInfo() As String
            Get
                Return Me.messageStampInfoField
            End Get
            Set(ByVal value As String)
                Me.messageStampInfoField = value
            End Set
        End Property

        Public Property IsMessageFrom_Patient() As Boolean
            Get
                Return Me.isMessageFrom_PatientField
            End Get
            Set(ByVal value As Boolean)
                Me.isMessageFrom_PatientField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Header data for printing one topic. DateTimeDisplay is already a display string, so no date
    ''' formatting happens in this class.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class TopicPrintInfoResponseClass
        Private topicIdField As Integer
        Private topicTitleField As String
        Private patientNameField As String
        Private dateTimeDisplayField As String

        Public Property TopicId() As Integer
            Get
                Return Me.topicIdField
            End Get
            Set(ByVal value As Integer)
                Me.topicIdField = value
            End Set
        End Property

        Public Property TopicTitle() As String
            Get
                Return Me.topicTitleField
            End Get
            Set(ByVal value As String)
                Me.topicTitleField = value
            End Set
        End Property

        Public Property PatientName() As String
            Get
                Return Me.patientNameField
            End Get
            Set(ByVal value As String)
                Me.patientNameField = value
            End Set
        End Property

        Public Property DateTimeDisplay() As String
            Get
                Return Me.dateTimeDisplayField
            End Get
            Set(ByVal value As String)
                Me.dateTimeDisplayField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same four fields as TopicPrintInfoResponseClass, but a separate type with its own class
    ''' name. Each therefore gets its own XML type name, and either can change without affecting the
    ''' other.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class BroadcastPrintInfoResponseClass
        Private topicIdField As Integer
        Private topicTitleField As String
        Private patientNameField As String
        Private dateTimeDisplayField As String

        Public Property TopicId() As Integer
            Get
                Return Me.topicIdField
            End Get
            Set(ByVal value As Integer)
                Me.topicIdField = value
            End Set
        End Property

        Public Property TopicTitle() As String
            Get
                Return Me.topicTitleField
            End Get
            Set(ByVal value As String)
                Me.topicTitleField = value
            End Set
        End Property

        Public Property PatientName() As String
            Get
                Return Me.patientNameField
            End Get
            Set(ByVal value As String)
                Me.patientNameField = value
            End Set
        End Property

        Public Property DateTimeDisplay() As String
            Get
                Return Me.dateTimeDisplayField
            End Get
            Set(ByVal value As String)
                Me.dateTimeDisplayField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request that adds text to an existing topic. Only the topic id and the message body travel,
    ''' and this object has no author field.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Save_TopicMessagesRequestClass
        Private topicIdField As Integer

        Private messageField As String

        Public Property TopicId() As Integer
            Get
                Return Me.topicIdField
            End Get
            Set(ByVal value As Integer)
                Me.topicIdField = value
            End Set
        End Property

        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set(ByVal value As String)
                Me.messageField = value
            End Set
        End Property
    End Class


    ''' <summary>
    ''' Request for saving a broadcast topic. PatientId is a single Integer while PatientIds is a
    ''' String array, so these ids differ in type from the Integer() PatientIds in
    ''' BroadcastedMessagesResponseClass.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Save_BroadcastTopicMessageRequestClass
        Private patientIdField As Integer
        ''' <summary>
        ''' Held as String() even though each entry is an id, so any conversion to a number happens
        ''' wherever the array is consumed. A Nothing array is omitted from the XML.
        ''' </summary>
        Private patientIdsField() As String
        Private titleField As String
        Private descriptionField As String

        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set(ByVal value As Integer)
                Me.patientIdField = value
            End Set
        End Property

        Public Property PatientIds() As String()
            Get
                Return Me.patientIdsField
            End Get
            Set(ByVal value As String())
                Me.patientIdsField = value
            End Set
        End Property

        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request that creates a topic for one patient. IsBroadcast is a plain flag that stays False
    ''' unless the caller sets it.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class Save_TopicRequestClass
        Private patientIdField As Integer

        Private titleField As String

        Private descriptionField As String

        Private isBroadcastField As Boolean

        Public Property PatientId() As Integer
            Get
                Return Me.patientIdField
            End Get
            Set(ByVal value As Integer)
                Me.patientIdField = value
            End Set
        End Property

        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        Public Property IsBroadcast() As Boolean
            Get
                Return Me.isBroadcastField
            End Get
            Set(ByVal value As Boolean)
                Me.isBroadcastField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One topic row in a listing. UpdatedDt is a String rather than a Date, so its format is
    ''' whatever the filler chose and it is never parsed here. IsComplete and StatusText are
    ''' separate fields, and nothing keeps the text in step with the flag.
    ''' </summary>
    <Serializable()> _
    <XmlTypeAttribute([Namespace]:="http://miteren.net/")> _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0")> _
    <System.ComponentModel.DesignerCategoryAttribute("code")> _
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class TopicResponseClass
        Private topicIdField As Integer

        Private titleField As String

        Private descriptionField As String

        Private updatedDtField As String

        Private isCompleteField As Boolean

        Private statusTextField As String

        ''' <summary>
        ''' Holds only a name, not image data; nothing in this class resolves it to a file or a
        ''' location.
        ''' </summary>
        Private imageNameField As String

        Public Property TopicId() As Integer
            Get
                Return Me.topicIdField
            End Get
            Set(ByVal value As Integer)
                Me.topicIdField = value
            End Set
        End Property

        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set(ByVal value As String)
                Me.titleField = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.descriptionField
            End Get
            Set(ByVal value As String)
                Me.descriptionField = value
            End Set
        End Property

        Public Property UpdatedDt() As String
            Get
                Return Me.updatedDtField
            End Get
            Set(ByVal value As String)
                Me.updatedDtField = value
            End Set
        End Property

        Public Property IsComplete() As Boolean
            Get
                Return Me.isCompleteField
            End Get
            Set(ByVal value As Boolean)
                Me.isCompleteField = value
            End Set
        End Property

        Public Property StatusText() As String
            Get
                Return Me.statusTextField
            End Get
            Set(ByVal value As String)
                Me.statusTextField = value
            End Set
        End Property

        Public Property ImageName() As String
            Get
                Return Me.imageNameField
            End Get
            Set(ByVal value As String)
                Me.imageNameField = value
            End Set
        End Property

    End Class

End Namespace
