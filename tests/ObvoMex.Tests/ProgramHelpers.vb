Imports System.Xml

' What the ObvoMex program tests share: the common Home Unit folder (licence and settings), the
' program's start, and answering the modal dialogs a job opens.
<CollectionDefinition("ObvoMex program", DisableParallelization:=True)>
Public Class ProgramCollection
    Implements ICollectionFixture(Of HomeUnitFiles)
End Class

''' <summary>The tests write the machine's Home Unit folder and demo record: they are put back afterwards.</summary>
Public Class HomeUnitFiles
    Implements IDisposable
    Private ReadOnly files As Dictionary(Of String, Byte()) = Kept().ToDictionary(Function(f) f, Function(f) File.ReadAllBytes(f))

    Private Shared Function Kept() As IEnumerable(Of String)
        Return If(Directory.Exists(HomeUnit), Directory.GetFiles(HomeUnit), {}).Append(DemoRecord).Where(AddressOf File.Exists)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Kept()
            File.Delete(f)
        Next
        For Each f In files
            File.WriteAllBytes(f.Key, f.Value)
        Next
    End Sub
End Class

Public Module ProgramHelpers
    Public ReadOnly HomeUnit As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Northwind Health", "Home Unit")
    Public ReadOnly DemoRecord As String = Path.Combine(Path.GetDirectoryName(HomeUnit), "myLFLib.demo")
    Public ReadOnly Shown As New List(Of String)

    ''' <summary>Writes the licence file and the demo record (demo begun daysAgo days ago; none without) and links the program to it.</summary>
    Public Sub WriteLicence(Optional daysAgo As Integer = -1, Optional additional As Integer = 3)
        Directory.CreateDirectory(HomeUnit)
        File.WriteAllLines(Path.Combine(HomeUnit, "MelbeRel.lfs"), {"Additional=" & additional})
        File.Delete(DemoRecord)
        If daysAgo >= 0 Then File.WriteAllText(DemoRecord, Date.Today.AddDays(-daysAgo).ToString("yyyy-MM-dd"))
        LFFile.EstablishMelbeRelLink(HomeUnit & "\", "MelbeRel.lfs")
    End Sub

    ''' <summary>Starts from the default settings file, with the given style.</summary>
    Public Function NewConfig(Optional style As String = "WINDOWNORMAL") As SoConfigFile.ConfigFile
        File.Delete(Path.Combine(HomeUnit, "configHomeUnit.xml"))
        NewConfig = SoConfigFile.ConfigFile.Instance()
        NewConfig.LoadCommon("", "configHomeUnit.xml", True)
        NewConfig.SetString("homeUnit/style", style)
        NewConfig.Save()
    End Function

    ''' <summary>A value of the settings file as saved.</summary>
    Public Function Saved(key As String) As String
        Dim doc As New XmlDocument
        doc.Load(Path.Combine(HomeUnit, "configHomeUnit.xml"))
        Return doc.DocumentElement.SelectSingleNode(key)?.InnerText
    End Function

    ''' <summary>
    ''' Runs job; each modal dialog open meanwhile goes once to answer, and is closed while it stays
    ''' open after that; the dialogs' type names are kept in Shown.
    ''' </summary>
    Public Sub Answering(job As Action, Optional answer As Action(Of Form) = Nothing)
        Dim seen As New HashSet(Of Form), busy As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso busy.Add(x)).ToList()
                                   If seen.Add(f) Then
                                       Shown.Add(f.GetType().Name)
                                       answer?.Invoke(f)
                                   End If
                                   If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                   busy.Remove(f)
                               Next
                           End Sub
        t.Start()
        Try
            job()
        Finally
            t.Dispose()
        End Try
    End Sub

    ''' <summary>Lets the window's message loop run until cond holds (15 s at most).</summary>
    Public Sub PumpUntil(cond As Func(Of Boolean))
        Dim limit = Date.Now.AddSeconds(15)
        While Not cond() AndAlso Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(cond())
    End Sub

    ''' <summary>Starts the main window as the program does (no earlier window or messages); the licence dialog is cancelled.</summary>
    Public Function StartMain() As frmMain
        frMain = Nothing
        Messages.Clear()
        StartMain = New frmMain
        Dim f = StartMain
        Answering(Sub() f.Show())
    End Function
End Module
