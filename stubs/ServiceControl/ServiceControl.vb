' Stand-in for the Windows service control manager (System.ServiceProcess) and installutil
' (System.Configuration.Install), which Mono lacks; only the members that the wizard calls. It runs
' no service: it keeps a table of the registered services, a line each with the name, the program
' and the status, in ServiceControl/services.txt under the local application data folder.
Imports System.IO

Namespace System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        Running = 4
    End Enum

    Public Class ServiceController
        Public ReadOnly Property ServiceName As String

        Private Sub New(ByVal Name As String)
            ServiceName = Name
        End Sub

        Public Shared Function GetServices() As ServiceController()
            Return ServiceTable.Read().Select(Function(Row) New ServiceController(Row(0))).ToArray()
        End Function

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                Return CType([Enum].Parse(GetType(ServiceControllerStatus), RowIn(ServiceTable.Read())(2)), ServiceControllerStatus)
            End Get
        End Property

        Public Sub Start()
            ServiceTable.Change(Sub(Rows) RowIn(Rows)(2) = ServiceControllerStatus.Running.ToString())
        End Sub

        Private Function RowIn(ByVal Rows As List(Of String())) As String()
            Dim Row = Rows.FirstOrDefault(Function(Item) Item(0) = ServiceName)
            If Row Is Nothing Then Throw New InvalidOperationException(String.Format("Service {0} was not found.", ServiceName))
            Return Row
        End Function

        Public Sub Close()
        End Sub
    End Class

    Friend Module ServiceTable
        Private ReadOnly TableLock As New Object

        Private ReadOnly Property TablePath As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "ServiceControl", "services.txt")
            End Get
        End Property

        Function Read() As List(Of String())
            SyncLock TableLock
                If Not File.Exists(TablePath) Then Return New List(Of String())
                Return File.ReadAllLines(TablePath).Select(Function(Line) Line.Split(ControlChars.Tab)).ToList()
            End SyncLock
        End Function

        Sub Change(ByVal Edit As Action(Of List(Of String())))
            SyncLock TableLock
                Dim Rows = Read()
                Edit(Rows)
                Directory.CreateDirectory(Path.GetDirectoryName(TablePath))
                File.WriteAllLines(TablePath, Rows.Select(Function(Row) String.Join(ControlChars.Tab, Row)))
            End SyncLock
        End Sub
    End Module
End Namespace

Namespace System.Configuration.Install

    Public Class ManagedInstallerClass
        ''' <summary>
        ''' {path} registers, Stopped, the service that the program at path declares by its product
        ''' name; {"/u", path} removes it.
        ''' </summary>
        Public Shared Sub InstallHelper(ByVal args As String())
            Dim Program As String = Path.GetFullPath(args(args.Length - 1))
            If Not File.Exists(Program) Then Throw New FileNotFoundException("The installer found no program to install.", Program)
            Dim Name As String = Diagnostics.FileVersionInfo.GetVersionInfo(Program).ProductName

            ServiceProcess.ServiceTable.Change(
                Sub(Rows)
                    If args(0) = "/u" Then
                        Rows.RemoveAll(Function(Row) Row(0) = Name)
                    ElseIf Rows.Exists(Function(Row) Row(0) = Name) Then
                        Throw New InvalidOperationException(String.Format("The service {0} exists already.", Name))
                    Else
                        Rows.Add(New String() {Name, Program, ServiceProcess.ServiceControllerStatus.Stopped.ToString()})
                    End If
                End Sub)
        End Sub
    End Class
End Namespace
