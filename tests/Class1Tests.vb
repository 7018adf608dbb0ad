Imports DiaClass.Class1
Imports Newtonsoft.Json.Linq

Public Class Class1Tests
    ''' <summary>
    ''' The text is loose JSON, with single quotes and a trailing comma, as SetFatura accepts; each
    ''' test replaces CARI_ and MIKTAR_, and SetFatura replaces session_id_.
    ''' </summary>
    Private Const Fatura As String = "{'scf_fatura_ekle': {'session_id': 'session_id_', 'firma_kodu': 1, 'donem_kodu': 1,
        'kart': {'belgeno2': 'MM000041', 'turu': 15, '_key_scf_carikart': {'carikartkodu': 'CARI_'},
                 'm_kalemler': [{'_key_kalemturu': {'stokkartkodu': '00000001'}, 'miktar': 'MIKTAR_', 'birimfiyati': '12.5',},]}}}"

    <Fact>
    Public Sub BaglanKabulVeRet()
        Dim adres As String = Nothing
        YeniSunucu(adres)
        Assert.Contains("hatalı", Baglan("demo-apikey", "demo", "yanlis", adres))
        Assert.Contains("hatalı", Baglan("yanlis", "demo", "demo123", adres))
        Assert.NotEqual("ok", Baglan("demo-apikey", "demo", "demo123", "http://127.0.0.1:1"))
    End Sub

    <Fact>
    Public Sub CariKartTcNoIleBulunur()
        YeniSunucu()
        Dim kartlar = JArray.Parse(GetCariKartlari("11111111110", "1", "1").Replace("ok-->", ""))
        Assert.Equal("P01095", Assert.Single(kartlar).Value(Of String)("carikartkodu"))
        Assert.Equal("ok-->[]", GetCariKartlari("99999999990", "1", "1"))
        Assert.Contains("Dönem bulunamadı", GetCariKartlari("11111111110", "1", "9"))
    End Sub

    <Fact>
    Public Sub FaturaKabulVeRetMesaji()
        Dim sunucu = YeniSunucu()
        Assert.Equal("ok", SetFatura(Fatura.Replace("CARI_", "P01095").Replace("MIKTAR_", "100.5")))
        Assert.Equal("100.5", sunucu.Faturalar.Single.SelectToken("m_kalemler[0].miktar").ToString)
        Assert.Contains("Cari kart bulunamadı: X1", SetFatura(Fatura.Replace("CARI_", "X1").Replace("MIKTAR_", "1")))
        ' 1,5 fails the invariant decimal parse and is refused; the next line shows that refused
        ' posts add nothing.
        Assert.Contains("miktar sayı değil", SetFatura(Fatura.Replace("CARI_", "P01095").Replace("MIKTAR_", "1,5")))
        Assert.Single(sunucu.Faturalar)
    End Sub

    <Fact>
    Public Sub SonrakiBelgeno2()
        YeniSunucu()
        Assert.DoesNotContain("ok-->", GetMustahsilSablonNO("1", "1"))
        SetFatura(Fatura.Replace("CARI_", "P01095").Replace("MIKTAR_", "1"))
        SetFatura(Fatura.Replace("CARI_", "P01095").Replace("MIKTAR_", "1").Replace("MM000041", "MM000009"))
        ' Sorted descending by ordinal string, MM000041 comes before MM000009; its trailing 000041
        ' plus one, padded to six digits, gives MM000042.
        Assert.Equal("ok-->MM000042", GetMustahsilSablonNO("1", "1"))
    End Sub
End Class
