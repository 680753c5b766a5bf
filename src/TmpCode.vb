Imports System.IO
Imports System.Threading
Imports System.Reflection
Imports System.ServiceProcess

Public Module TmpCode

    Public Const BelsaNo As String = "BelsaNo"

    Public Function IsAnAdministrator() As Boolean
        Dim identity As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
        Dim principal As New System.Security.Principal.WindowsPrincipal(identity)
        Return principal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)

    End Function
    ''' <summary>
    ''' The interop assembly is loaded by path and driven through reflection, so no compile-time
    ''' reference is needed. It must already be present in InteropFolder.
    ''' </summary>
    Public Sub CreateShortCutOnDesktop(ByVal TargetPath As String, Optional ByVal InteropFolder As String = "")
        Dim DeskTopPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dim ShortcutPath As String = Path.Combine(DeskTopPath, String.Format("{0}.lnk", BelsaNo))

        Dim InteropAssembly As Assembly = Assembly.LoadFile(Path.GetFullPath(Path.Combine(InteropFolder, "Interop.IWshRuntimeLibrary.dll")))

        Dim param As Object() = {ShortcutPath}
        Dim obj As Object = InteropAssembly.CreateInstance("IWshRuntimeLibrary.WshShellClass")
        Dim shortcut_Obj As Object = obj.GetType().GetMethod("CreateShortcut").Invoke(obj, param)
        Dim shortcut_type As Type = InteropAssembly.GetType("IWshRuntimeLibrary.IWshShortcut")
        shortcut_type.GetProperty("TargetPath").SetValue(shortcut_Obj, TargetPath, Nothing)
        shortcut_type.GetProperty("WorkingDirectory").SetValue(shortcut_Obj, Path.GetDirectoryName(TargetPath), Nothing)
        ' "path, 0" selects the first icon in the executable.
        shortcut_type.GetProperty("IconLocation").SetValue(shortcut_Obj, String.Format("{0}, 0", TargetPath), Nothing)
        shortcut_type.GetMethod("Save").Invoke(shortcut_Obj, Nothing)

    End Sub
    Public Sub DeleteShortCut()
        Dim DeskTopPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dim ShortcutPath As String = Path.Combine(DeskTopPath, String.Format("{0}.lnk", BelsaNo))
        Dim Shortcut As New System.IO.FileInfo(ShortcutPath)

        If Shortcut.Exists Then
            Shortcut.Delete()
        End If
    End Sub

    Public Sub ServiceEx(ByVal Path As String, Optional ByVal Entry As Boolean = True, Optional ByVal Start As Boolean = True, Optional ByVal ServiceName As String = "BelsaNo")
        Dim oService As ServiceController = GetWindowService(ServiceName)

        If Entry Then
            System.Configuration.Install.ManagedInstallerClass.InstallHelper(New String() {Path})
        Else
            If oService IsNot Nothing Then
                System.Configuration.Install.ManagedInstallerClass.InstallHelper(New String() {"/u", Path})
                ' A service that is still listed is only marked for deletion; it goes once the
                ' handles to it, this one among them, are closed.
                oService.Close()
            End If
        End If

        oService = Nothing
    End Sub

    ''' <summary>
    ''' Runs InstallHelper on its own thread and polls once a second, up to 10 times (about 10 s),
    ''' until the service appears or disappears or the thread ends. Returns False only when nothing
    ''' was started because the service was already in the requested state. True does not mean the
    ''' change finished.
    ''' </summary>
    Public Function SetMyVPNservice(Optional ByVal isRegister As Boolean = True, Optional ByVal FileName As String = "MyVPNservice.exe") As Boolean
        Dim _thread As Thread = Nothing

        If isRegister Then
            If Not isBelsaNoService(False) Then
                _thread = New Thread(AddressOf System.Configuration.Install.ManagedInstallerClass.InstallHelper)
                _thread.Start(New String() {FileName})
            End If
        Else
            If isBelsaNoService(False) Then
                _thread = New Thread(AddressOf System.Configuration.Install.ManagedInstallerClass.InstallHelper)
                _thread.Start(New String() {"/u", FileName})
            End If
        End If

        If _thread Is Nothing Then Return False

        Dim cnt As Integer = 1
        Do While _thread.IsAlive
            If isRegister Then
                If isBelsaNoService(False) Then
                    Exit Do
                End If
            Else
                If Not isBelsaNoService(False) Then
                    Exit Do
                End If
            End If

            Thread.Sleep(1000)
            If cnt >= 10 Then
                Exit Do
            End If
            cnt += 1
        Loop

        _thread = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Scans all services for an exact name match and returns Nothing when there is none. An empty
    ''' or Nothing name falls back to BelsaNo.
    ''' </summary>
    Public Function GetWindowService(Optional ByVal ServiceName As String = "BelsaNo") As ServiceProcess.ServiceController
        If String.IsNullOrEmpty(ServiceName) Then
            ServiceName = BelsaNo
        End If

        For Each item As ServiceProcess.ServiceController In ServiceProcess.ServiceController.GetServices
            If item.ServiceName = ServiceName Then
                Return item
            End If
        Next

        Return Nothing
    End Function
    ''' <summary>
    ''' With isRunning False, only registration is checked. The controller is closed before every
    ''' True or False return.
    ''' </summary>
    Public Function isBelsaNoService(Optional ByVal isRunning As Boolean = False, Optional ByVal ServiceName As String = "BelsaNo") As Boolean
        Dim Service As ServiceProcess.ServiceController = GetWindowService(ServiceName)

        If Service Is Nothing Then Return False

        If isRunning Then
            Dim stat As ServiceProcess.ServiceControllerStatus = Service.Status
            If stat = ServiceProcess.ServiceControllerStatus.Running Then
                Service.Close()
                Return True
            Else
                Service.Close()
                Return False
            End If
        Else
            Service.Close()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Byte arrays are written as they are, and strings in the system's default ANSI code page. Any
    ''' other type leaves an empty file. File.Create truncates an existing file, and a Nothing obj
    ''' ends in the catch, with the file closed, and returns False.
    ''' </summary>
    Public Function Write(ByRef obj As Object, ByVal path As String) As Boolean
        Try
            Using ufile As FileStream = File.Create(path)

                Dim _byte() As Byte
                If obj.GetType Is GetType(Byte()) Then
                    _byte = CType(obj, Byte())
                    ufile.Write(_byte, 0, _byte.Length)
                ElseIf obj.GetType Is GetType(String) Then
                    Dim data As String = CStr(obj)
                    _byte = System.Text.Encoding.Default.GetBytes(data)
                    ufile.Write(_byte, 0, _byte.Length)
                End If

            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
End Module

''' <summary>
''' The shortcut and service options both default to on. BasePath is Program Files\BelsaNo; at startup
''' it decides whether the client counts as installed.
''' </summary>
Friend Class SetupState
    Public InstallPath As String = String.Empty
    Public AutoConnection As Boolean = True
    Public Shortcut As Boolean = True
    Public State As String = String.Empty
    Public BasePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), BelsaNo)
    Public isRemove As Boolean = False
    Public isAgree As Boolean = False
End Class
