Imports System.Net
Imports System.Text

''' <summary>
''' Stands in for the licence server that clsLANTAZOSettings.ActivateAccount asks (the setting
''' strLicenceSite). It listens on 127.0.0.1 only and refuses every account.
''' Run: mono LicenceServer.exe [port] (default 8021).
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        Dim strPort As String = If(args.Length > 0, args(0), "8021")
        Dim objListener As New HttpListener
        objListener.Prefixes.Add("http://127.0.0.1:" & strPort & "/")
        objListener.Start()
        Console.WriteLine("Licence stand-in refusing every account on http://127.0.0.1:" & strPort & "/")
        Do
            Dim objContext As HttpListenerContext = objListener.GetContext()
            Dim bytReply() As Byte = Encoding.ASCII.GetBytes("REFUSED no account is active here")
            objContext.Response.StatusCode = 403
            objContext.Response.OutputStream.Write(bytReply, 0, bytReply.Length)
            objContext.Response.Close()
        Loop
    End Sub
End Module
