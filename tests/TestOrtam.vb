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

    ''' <summary>
    ''' A fresh stand-in, saved in the settings as the DIA dialog saves it.
    ''' </summary>
    Public Function AyarliSunucu() As DiaSunucu
        Dim adres As String = Nothing
        Dim sunucu = YeniSunucu(adres)
        OBVAVOSettings.DiaSunucu = adres
        OBVAVOSettings.DiaUser = "demo"
        OBVAVOSettings.DiaPassword = "demo123"
        OBVAVOSettings.DiaApikey = "demo-apikey"
        OBVAVOSettings.MASTER_CODE = "00000001"
        Return sunucu
    End Function
End Module
