' Stand-in for the DIA ERP's v3 JSON web service (the real server can't be had here): login,
' customer card and invoice listings, and invoice posting, on HttpListener bound to 127.0.0.1,
' with its data read from dia-data.json. Posted invoices are kept in memory and printed.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class DiaSunucu
    Private ReadOnly _veri As JObject
    Private ReadOnly _oturumlar As New HashSet(Of String)
    Private ReadOnly _dinleyici As New HttpListener

    Public Sub New(port As Integer, veriDosyasi As String)
        _veri = JObject.Parse(File.ReadAllText(veriDosyasi))
        _dinleyici.Prefixes.Add("http://127.0.0.1:" & port & "/")
        _dinleyici.Start()
        Dim iplik As New Thread(AddressOf Dinle) With {.IsBackground = True}
        iplik.Start()
    End Sub

    ''' <summary>The invoices posted so far.</summary>
    Public ReadOnly Property Faturalar As JArray
        Get
            Return _veri("faturalar")
        End Get
    End Property

    Private Sub Dinle()
        While True
            Dim baglam = _dinleyici.GetContext()
            Dim cevap As JObject
            Try
                Using okuyucu As New StreamReader(baglam.Request.InputStream, Encoding.UTF8)
                    cevap = Isle(baglam.Request.Url.AbsolutePath, JObject.Parse(okuyucu.ReadToEnd()))
                End Using
            Catch ex As Exception
                cevap = Hata(400, ex.Message)
            End Try
            Dim baytlar = Encoding.UTF8.GetBytes(cevap.ToString(Formatting.None))
            baglam.Response.ContentType = "application/json"
            baglam.Response.OutputStream.Write(baytlar, 0, baytlar.Length)
            baglam.Response.Close()
        End While
    End Sub

    Private Shared Function Hata(kod As Integer, mesaj As String) As JObject
        Return New JObject From {{"code", kod.ToString}, {"msg", mesaj}}
    End Function

    Private Function Isle(yol As String, istek As JObject) As JObject
        Dim servis = istek.Properties.First
        Dim p As JObject = servis.Value
        If yol = "/api/v3/sis/json" AndAlso servis.Name = "login" Then Return Giris(p)
        If yol <> "/api/v3/scf/json" Then Return Hata(404, "Bilinmeyen adres: " & yol)
        If Not _oturumlar.Contains(p.Value(Of String)("session_id")) Then Return Hata(401, "Oturum geçersiz")
        Dim firmaKodu = p.Value(Of String)("firma_kodu"), donemKodu = p.Value(Of String)("donem_kodu")
        Dim firma = _veri("firmalar").FirstOrDefault(Function(f) f.Value(Of String)("firma_kodu") = firmaKodu)
        If firma Is Nothing Then Return Hata(404, "Firma bulunamadı: " & firmaKodu)
        If Not firma("donemler").Any(Function(d) d.ToString = donemKodu) Then Return Hata(404, "Dönem bulunamadı: " & donemKodu)
        Select Case servis.Name
            Case "scf_carikart_listele"
                Return Listele(_veri("cariler"), p)
            Case "scf_fatura_listele"
                Return Listele(Faturalar.Where(Function(f) f.Value(Of String)("firma_kodu") = firmaKodu AndAlso
                                                           f.Value(Of String)("donem_kodu") = donemKodu), p)
            Case "scf_fatura_ekle"
                Return FaturaEkle(p)
        End Select
        Return Hata(404, "Bilinmeyen servis: " & servis.Name)
    End Function

    Private Function Giris(p As JObject) As JObject
        Dim uyan = _veri("kullanicilar").Any(Function(k) k.Value(Of String)("username") = p.Value(Of String)("username") AndAlso
                                                         k.Value(Of String)("password") = p.Value(Of String)("password") AndAlso
                                                         k.Value(Of String)("apikey") = p.SelectToken("params.apikey")?.ToString)
        If Not uyan Then Return Hata(401, "Kullanıcı adı, şifre veya API anahtarı hatalı")
        Dim oturum = Guid.NewGuid.ToString("N")
        _oturumlar.Add(oturum)
        Return New JObject From {{"code", "200"}, {"msg", oturum}}
    End Function

    ''' <summary>
    ''' Keeps the records whose filter fields equal the filter values, sorted and limited as asked.
    ''' </summary>
    Private Shared Function Listele(kayitlar As IEnumerable(Of JToken), p As JObject) As JObject
        For Each filtre In If(p("filters"), New JArray)
            ' Each filter's "operator" is ignored in this stub, and every filter is an exact match
            ' of the field's text against the value's text, whereas DIA's service applies the
            ' operator that the request names.
            Dim alan = filtre.Value(Of String)("field"), deger = filtre.Value(Of String)("value")
            kayitlar = kayitlar.Where(Function(k) k.Value(Of String)(alan) = deger)
        Next
        For Each sira In If(p("sorts"), New JArray)
            Dim alan = sira.Value(Of String)("field")
            kayitlar = If(sira.Value(Of String)("sorttype") = "DESC",
                          kayitlar.OrderByDescending(Function(k) k.Value(Of String)(alan), StringComparer.Ordinal),
                          kayitlar.OrderBy(Function(k) k.Value(Of String)(alan), StringComparer.Ordinal))
        Next
        If p("limit") IsNot Nothing Then kayitlar = kayitlar.Take(p.Value(Of Integer)("limit"))
        Return New JObject From {{"code", "200"}, {"msg", ""}, {"result", New JArray(kayitlar)}}
    End Function

    Private Function FaturaEkle(p As JObject) As JObject
        Dim kart As JObject = p("kart")
        Dim cari = kart.SelectToken("_key_scf_carikart.carikartkodu")?.ToString
        If Not _veri("cariler").Any(Function(c) c.Value(Of String)("carikartkodu") = cari) Then Return Hata(400, "Cari kart bulunamadı: " & cari)
        For Each kalem In If(kart("m_kalemler"), New JArray)
            Dim stok = kalem.SelectToken("_key_kalemturu.stokkartkodu")?.ToString
            If Not _veri("stoklar").Any(Function(s) s.Value(Of String)("stokkartkodu") = stok) Then Return Hata(400, "Stok kartı bulunamadı: " & stok)
            For Each alan In {"miktar", "birimfiyati"}
                If Not Decimal.TryParse(kalem.Value(Of String)(alan), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Nothing) Then
                    Return Hata(400, alan & " sayı değil: " & kalem.Value(Of String)(alan))
                End If
            Next
        Next
        Dim fatura As JObject = kart.DeepClone
        fatura("_key") = Faturalar.Count + 1
        fatura("firma_kodu") = p("firma_kodu")
        fatura("donem_kodu") = p("donem_kodu")
        Faturalar.Add(fatura)
        Console.WriteLine(fatura.ToString(Formatting.None))
        Return New JObject From {{"code", "200"}, {"msg", ""}, {"key", fatura("_key")}}
    End Function
End Class
