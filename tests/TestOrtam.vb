Imports System.Net
Imports System.Net.Sockets
Imports DiaServer

''' <summary>
''' Starts a fresh DIA stand-in on a free loopback port and logs Class1 in to it.
''' </summary>
Module TestOrtam
    Public Function YeniSunucu(ByRef adres As String) As DiaSunucu
        Dim bos As New TcpListener(IPAddress.Loopback, 0)
        bos.Start()
        Dim port = CType(bos.LocalEndpoint, IPEndPoint).Port
        bos.Stop()
        Dim sunucu As New DiaSunucu(port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dia-data.json"))
        adres = "http://127.0.0.1:" & port
        Assert.Equal("ok", DiaClass.Class1.Baglan("demo-apikey", "demo", "demo123", adres))
        Return sunucu
    End Function

    Public Function YeniSunucu() As DiaSunucu
        Return YeniSunucu("")
    End Function
End Module
