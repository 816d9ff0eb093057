Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Reflection

''' <summary>
''' Runs custom setup steps for the program's installer: Install registers two event log sources
''' under the Application log, and Uninstall deletes them again. Commit works out the install
''' folder, either from the InstallDir parameter or, when no context exists, from this assembly's
''' own folder. It then silently registers a COM control from that folder and copies a license file
''' and a default config into a shared application-data folder, but only where they are missing.
''' Each freshly copied file is opened to Everyone, and a helper assembly is loaded by reflection to
''' set folder permissions. SetPermissions reads InstallDir from Context, so it relies on Commit
''' having filled it first.
''' </summary>
<System.ComponentModel.RunInstaller(True)> Public Class Installer1
    Inherits System.Configuration.Install.Installer

    'InstallerClass overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the container throws.
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''  NOTE: The following procedure is required by the Component Designer
    ''  It can be modified using the Component Designer.  
    ''  Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Both sources go into this log on Install and are removed on Uninstall.
    ''' </summary>
    Const sLog As String = "Application"
    Const sSource1 As String = "MelbeRel"
    Const sSource2 As String = "ObvoMex"

    Public Overrides Sub Install(ByVal stateSaver As System.Collections.IDictionary)

        MyBase.Install(stateSaver)

        ' CreateEventSource throws if the source already exists, so the check lets Install run
        ' again on a machine that already has it.
        If (Not EventLog.SourceExists(sSource1)) Then
            EventLog.CreateEventSource(sSource1, sLog)
        End If

        If (Not EventLog.SourceExists(sSource2)) Then
            EventLog.CreateEventSource(sSource2, sLog)
        End If

    End Sub


    Public Overrides Sub Commit(ByVal savedState As System.Collections.IDictionary)
        MyBase.Commit(savedState)

        ' Method to register the control
        ' Mono's installutil passes no parameters: the program's own folder is then the install folder.
        If Context Is Nothing Then Context = New InstallContext() : Context.Parameters("InstallDir") = Path.GetDirectoryName(GetType(Installer1).Assembly.Location)
        ' Without InstallDir, registration, file copies and permissions are all skipped.
        If Context.Parameters.ContainsKey("InstallDir") Then
            Dim controlPath As String = Context.Parameters("InstallDir")
            Dim strOCXFilePath As String = Path.Combine(controlPath, "vcprox.ocx")
            Trace.WriteLine("registering ocx at """ & strOCXFilePath & """")
            Try
                ' Process.Start returns without waiting for regsvr32, and its exit code is never
                ' read; the quotes keep paths with spaces together.
                Process.Start("regsvr32.exe", "/s """ & strOCXFilePath & """ ""/i:Jane Doe / Northwind Health|LICENSE-KEY-PLACEHOLDER""")
            Catch ex As System.ComponentModel.Win32Exception
                ' Only a failure to start the executable is caught; any other exception ends
                ' Commit here.
                Trace.WriteLine(ex.Message) ' no regsvr32 (and no COM) off Windows
            End Try


            ' If a source file is missing, File.Copy throws, and the steps after it, including
            ' SetPermissions, do not run.
            MoveLicenseFileToProgramData(controlPath)
            MoveDefaultConfigToProgramData(controlPath)

            SetPermissions()
        End If
    End Sub

    Public Sub SetPermissions()
        If Environment.OSVersion.Platform = PlatformID.Unix Then Return ' no Windows access rules (ACLs) off Windows
        Dim fileAssembly As Assembly
        Dim typeName As Type
        Dim someMethod As MethodInfo

        Dim melbeRelPath = Context.Parameters("InstallDir")

        ' LoadFile needs an absolute path, so InstallDir must be a full path.
        fileAssembly = Assembly.LoadFile(Path.Combine(melbeRelPath, "SOPSetPermissions.dll"))

        typeName = fileAssembly.GetType("SOPSetPermissions.FolderPermissionSetter")

        ' GetMethod matches by name only, and Invoke(Nothing, Nothing) needs a static method
        ' without parameters; if the type or method is absent, the lookup returns Nothing and the
        ' following call throws.
        someMethod = typeName.GetMethod("SetPermissions")

        someMethod.Invoke(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Does the same as MoveDefaultConfigToProgramData, but writes to a fixed drive path.
    ''' </summary>
    Public Sub MoveDefaultConfigToD(ByVal installDir As String)
        Dim configDirectory As String = "D:\Configuration"

        If Not Directory.Exists(configDirectory) Then
            Directory.CreateDirectory(configDirectory)
        End If

        Dim configPath As String = Path.Combine(configDirectory, "configHomeUnit.xml")
        Dim defaultConfigPath As String = Path.Combine(installDir, "defaultConfigHomeUnit.xml")

        ' An existing config is kept as it is, and permissions change only on a newly copied file.
        If Not File.Exists(configPath) Then
            File.Copy(defaultConfigPath, configPath)

            SetFilePermissionToEveryone(configPath)
        End If
    End Sub

    Public Sub MoveLicenseFileToD(ByVal installDir As String)
        Dim configDirectory As String = "D:\Configuration"

        If Not Directory.Exists(configDirectory) Then
            Directory.CreateDirectory(configDirectory)
        End If

        Dim licensePath As String = Path.Combine(configDirectory, "MelbeRel.lfs")
        Dim DefaultlicensePath As String = Path.Combine(installDir, "MelbeRel.lfs")

        If Not File.Exists(licensePath) Then
            File.Copy(DefaultlicensePath, licensePath)


            SetFilePermissionToEveryone(licensePath)
        End If
        ' The link attempt runs on every call, even when the file already existed, and it targets
        ' the copy in the install folder; SetDemo runs only when the link returns True.
        Dim myLF As New myLFLib.LF
        If myLF.EstablishMelbeRelLink(installDir & "\", "MelbeRel.lfs") Then
            myLF.SetDemo()
        End If
    End Sub

    Public Sub MoveDefaultConfigToProgramData(ByVal installDir As String)

        ' Two nested folder names go under CommonApplicationData, and CreateDirectory creates both
        ' levels at once.
        Dim configDirectory As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), Path.Combine("Northwind Health", "Home Unit"))


        If Not Directory.Exists(configDirectory) Then
            Directory.CreateDirectory(configDirectory)
        End If

        Dim configPath As String = Path.Combine(configDirectory, "configHomeUnit.xml")
        Dim defaultConfigPath As String = Path.Combine(installDir, "defaultConfigHomeUnit.xml")

        If Not File.Exists(configPath) Then
            File.Copy(defaultConfigPath, configPath)

            SetFilePermissionToEveryone(configPath)
        End If
    End Sub

    Public Sub MoveLicenseFileToProgramData(ByVal installDir As String)
        Dim configDirectory As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), Path.Combine("Northwind Health", "Home Unit"))

        If Not Directory.Exists(configDirectory) Then
            Directory.CreateDirectory(configDirectory)
        End If

        Dim licensePath As String = Path.Combine(configDirectory, "MelbeRel.lfs")
        Dim DefaultlicensePath As String = Path.Combine(installDir, "MelbeRel.lfs")

        ' A license already in place survives a reinstall unchanged.
        If Not File.Exists(licensePath) Then
            File.Copy(DefaultlicensePath, licensePath)


            SetFilePermissionToEveryone(licensePath)
        End If
        Dim myLF As New myLFLib.LF
        If myLF.EstablishMelbeRelLink(installDir & "\", "MelbeRel.lfs") Then
            myLF.SetDemo()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the file's whole access list with a single rule granting Everyone full control.
    ''' </summary>
    Public Sub SetFilePermissionToEveryone(ByVal filePath As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then Return ' no Windows access rules (ACLs) off Windows
        ' Create an empty FileSecurity object.
        Dim fSecurity As New FileSecurity()
        ' The account is given with an empty domain and only the name "Everyone".
        Dim user = New NTAccount("", "Everyone")
        Dim everyone As Object
        Dim rule As FileSystemAccessRule

        ' Add the FileSystemAccessRule to the security settings. 
        everyone = New FileSystemAccessRule(user, FileSystemRights.FullControl, System.Security.AccessControl.AccessControlType.Allow)
        rule = CType(everyone, FileSystemAccessRule)
        fSecurity.AddAccessRule(rule)

        ' Protect the access rules from inheritance and drop the inherited ones.
        fSecurity.SetAccessRuleProtection(True, False)

        'Set the new access settings.
        File.SetAccessControl(filePath, fSecurity)

    End Sub

    ''' <summary>
    ''' Only the event sources are removed; the copied files and the COM registration stay in place.
    ''' </summary>
    Public Overrides Sub Uninstall(ByVal savedState As System.Collections.IDictionary)

        MyBase.Uninstall(savedState)

        If (EventLog.SourceExists(sSource1)) Then
            EventLog.DeleteEventSource(sSource1)
        End If

        If (EventLog.SourceExists(sSource2)) Then
            EventLog.DeleteEventSource(sSource2)
        End If

    End Sub

End Class
