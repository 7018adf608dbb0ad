Public Class AnaFormTests
    Private Shared ReadOnly Dosya As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Veri", "teslimat.xls")

    Private Shared Function Grid(form As AnaForm) As DataGridView
        Return form.Controls("DataGridView1")
    End Function

    <Fact>
    Public Sub TablodakiSatirlarOkunur()
        AyarliSunucu()
        Using form As New AnaForm
            form.Show()
            Assert.Equal("", form.DosyaOku(Dosya))
            Dim tablo As DataTable = Grid(form).DataSource
            Assert.Equal({"AHMET YILMAZ", "AYŞE DEMİR", "MEHMET KAYA"}, tablo.Rows.Cast(Of DataRow).Select(Function(r) r("AdSoyad")).ToArray)
            Dim ahmet = tablo.Rows(0), ayse = tablo.Rows(1), mehmet = tablo.Rows(2)
            Assert.Equal({1234.5, 15.25, 18826.13, 100.0, 0.0}, {ahmet("Miktar"), ahmet("BirimFiyat"), ahmet("BrutTutar"), ahmet("YemKesin"), ahmet("DigerKesin")})
            ' MEHMET KAYA has no card code and is left unticked, which matches the one row counted
            ' as lacking a customer card.
            Assert.Equal({"P01095", "P01096", ""}, {ahmet("ARP_CODE"), ayse("ARP_CODE"), mehmet("ARP_CODE")})
            Assert.Equal({0.0, 0.0}, {ayse("YemKesin"), ayse("DigerKesin")})
            Assert.Equal({True, True, False}, {ahmet("Aktar"), ayse("Aktar"), mehmet("Aktar")})
            Assert.Equal("Aktarılabilir: 2", form.Controls("lblAktarilabilir").Text)
            Assert.Equal("Cari bulunamayan: 1", form.Controls("lblCariYok").Text)
        End Using
        ' Cut to its first seven rows, the sheet yields one transferable row, not two.
        Dim yediSatir = AnaForm.ExcelOku(Dosya)
        While yediSatir.Rows.Count > 7
            yediSatir.Rows.RemoveAt(7)
        End While
        Dim okuyucu As New XLSReader
        okuyucu.DataOku(yediSatir)
        Assert.Equal(1, okuyucu.AllowedRowsCount)
    End Sub

    <Fact>
    Public Sub OkumaHatalariMesajOlurBaglantiRetteOkunmaz()
        AyarliSunucu()
        Using form As New AnaForm
            form.Show()
            Assert.NotEqual("", form.DosyaOku(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "yok.xls")))
            OBVAVOSettings.DiaPassword = "yanlis"
            Assert.StartsWith("DiaMesaj-->", form.DosyaOku(Dosya))
            Assert.Null(Grid(form).DataSource)
            OBVAVOSettings.DiaPassword = "demo123"
            OBVAVOSettings.DiaFirmaNo = "9"
            Try
                Assert.Equal("", form.DosyaOku(Dosya))
                Assert.Equal("Cari bulunamayan: 3", form.Controls("lblCariYok").Text)
            Finally
                OBVAVOSettings.DiaFirmaNo = "1"
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub YalnizSeciliEslesenSatirlarAktarilir()
        Dim sunucu = AyarliSunucu()
        Using form As New AnaForm
            form.Show()
            form.DosyaOku(Dosya)
            ' Unticking AYŞE DEMİR's cell raises CellValueChanged, which hands the choice to the
            ' reader, so only AHMET YILMAZ's invoice is posted.
            Grid(form).Rows(1).Cells("Aktar").Value = False
            Assert.Equal("", form.Aktar())
            Dim kart = Assert.Single(sunucu.Faturalar)
            Assert.Equal("P01095", kart.SelectToken("_key_scf_carikart.carikartkodu").ToString)
            Assert.Equal({"1234.5", "15.25"}, {kart.SelectToken("m_kalemler[0].miktar").ToString, kart.SelectToken("m_kalemler[0].birimfiyati").ToString})
            ' 0.5311… equals 100 / 18826.13 × 100, AHMET's YemKesin as a percent of his BrutTutar,
            ' to four decimals.
            Assert.StartsWith("0.5311", kart.Value(Of String)("ek3yuzde"))
            Assert.Equal({"KOOP A", "MERKEZ 1"}, {kart.Value(Of String)("aciklama1"), kart.Value(Of String)("aciklama2")})
            OBVAVOSettings.MASTER_CODE = "YOK"
            Assert.Equal("Stok kartı bulunamadı: YOK" & Environment.NewLine, form.Aktar())
        End Using
    End Sub
End Class
