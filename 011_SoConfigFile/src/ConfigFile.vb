''' <summary>
''' The settings of the Home Unit: one XML document shared by the whole process; keys are slash
''' paths of elements below the root (e.g. "connection/phoneNumber").
''' </summary>
Public Class ConfigFile
    Private Shared _instance As ConfigFile
    Private _doc As XmlDocument = NewDocument()
    Private _path As String

    Public Shared Function Instance() As ConfigFile
        If _instance Is Nothing Then _instance = New ConfigFile
        Return _instance
    End Function

    ''' <summary>
    ''' Loads fileName from the common folder (CommonApplicationData\Northwind Health\Home Unit,
    ''' where the installer puts it) or from folder within it (an absolute folder stands alone).
    ''' When the file is missing and copyDefault is set, the default file shipped beside the
    ''' program (defaultFile, else "default" + fileName) is copied there first, as the installer
    ''' does; without one the settings start empty and Save creates the file.
    ''' </summary>
    Public Sub LoadCommon(ByVal folder As String, ByVal fileName As String, ByVal copyDefault As Boolean, Optional ByVal defaultFile As String = Nothing)
        Dim dir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Northwind Health", "Home Unit", folder)
        _path = Path.Combine(dir, fileName)
        If defaultFile Is Nothing Then defaultFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "default" & Char.ToUpper(fileName(0)) & fileName.Substring(1))
        If Not File.Exists(_path) AndAlso copyDefault AndAlso File.Exists(defaultFile) Then
            Directory.CreateDirectory(dir)
            File.Copy(defaultFile, _path)
        End If
        _doc = NewDocument()
        If File.Exists(_path) Then _doc.Load(_path)
    End Sub

    ''' <summary>Writes the settings to fileName, else to the file LoadCommon loaded.</summary>
    Public Sub Save(Optional ByVal fileName As String = Nothing)
        If fileName Is Nothing Then fileName = _path
        Directory.CreateDirectory(Path.GetDirectoryName(fileName))
        _doc.Save(fileName)
    End Sub

    Public Function GetNode(ByVal key As String) As XmlNode
        Return _doc.DocumentElement.SelectSingleNode(key)
    End Function

    Public Function GetString(ByVal key As String, ByVal defaultValue As String) As String
        Dim node As XmlNode = GetNode(key)
        Return If(node Is Nothing, defaultValue, node.InnerText)
    End Function

    Public Function GetInteger(ByVal key As String, ByVal defaultValue As Integer) As Integer
        Dim value As Integer
        Return If(Integer.TryParse(GetString(key, ""), value), value, defaultValue)
    End Function

    Public Function GetBoolean(ByVal key As String, ByVal defaultValue As Boolean) As Boolean
        Dim value As Boolean
        Return If(Boolean.TryParse(GetString(key, ""), value), value, defaultValue)
    End Function

    ''' <summary>Sets the element's text, creating the elements of the path that are missing.</summary>
    Public Sub SetString(ByVal key As String, ByVal value As String)
        Dim node As XmlNode = _doc.DocumentElement
        For Each name As String In key.Split("/"c)
            Dim child As XmlNode = node.SelectSingleNode(name)
            If child Is Nothing Then child = node.AppendChild(_doc.CreateElement(name))
            node = child
        Next
        node.InnerText = value
    End Sub

    Public Sub SetInteger(ByVal key As String, ByVal value As Integer)
        SetString(key, value.ToString())
    End Sub

    Public Sub SetBoolean(ByVal key As String, ByVal value As Boolean)
        SetString(key, value.ToString())
    End Sub

    Private Shared Function NewDocument() As XmlDocument
        Dim doc As New XmlDocument
        doc.AppendChild(doc.CreateElement("configuration"))
        Return doc
    End Function
End Class
