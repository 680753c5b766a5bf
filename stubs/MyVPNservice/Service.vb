' Stand-in for MyVPNservice.exe, the BelsaNo VPN client's Windows service program. It runs no
' service: the installer reads only its product name, BelsaNo, the name of the service it declares.
Module Service
    Sub Main()
    End Sub
End Module
