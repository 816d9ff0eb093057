''' <summary>
''' Generic data object received from remote
''' </summary>
''' <remarks></remarks>
Public Class SoNetData
    ''' <summary>
    ''' Clone copies the received bytes into a new array, so later reuse of the caller's buffer
    ''' leaves this object unchanged; a Nothing Data argument raises an exception here.
    ''' </summary>
    Public Sub New(ByVal Sender As NetClient, ByVal Name As String, ByVal Parameters As String, ByVal Data As Byte())
        mvar_Sender = Sender
        mvar_Name = Name
        mvar_Parameters = Parameters
        ' We are cloning the data created in the socket (used for  recieve)
        mvar_Data = CType(Data.Clone(), Byte())
    End Sub

    Public Property Sender() As NetClient
        Get
            Return mvar_Sender
        End Get
        Set(ByVal Value As NetClient)
            mvar_Sender = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mvar_Name
        End Get
        Set(ByVal Value As String)
            mvar_Name = Value
        End Set
    End Property

    Public Property Parameters() As String
        Get
            Return mvar_Parameters
        End Get
        Set(ByVal Value As String)
            mvar_Parameters = Value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the constructor, the getter and setter pass the array reference through without
    ''' copying, so changes made through it show up in this object.
    ''' </summary>
    Public Property Data() As Byte()
        Get
            Return mvar_Data
        End Get
        Set(ByVal Value As Byte())
            mvar_Data = Value
        End Set
    End Property

#Region "Private Member Variables (mvar)"
    Private mvar_Sender As NetClient
    Private mvar_Name As String
    Private mvar_Parameters As String
    Private mvar_Data As Byte()
#End Region

End Class
