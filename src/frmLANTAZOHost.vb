''' <summary>
''' Maintenance > Host Connect: the host's address, port, user and password and the licence
''' server's address, saved into objSettings and persisted.
''' </summary>
Public Class frmLANTAZOHost
    Inherits frmLANTAZOSettingRows

    Public Sub New()
        MyBase.New("Host Connect", {"strHostAddress|Host address", "intHostPort|Port", "strHostUser|User", "strHostPassword|Password",
                   "strLicenceSite|Licence server"})
    End Sub
End Class
