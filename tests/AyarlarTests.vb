''' <summary>
''' Checks the settings kept in kbbsettings.ini beside the program: values read back, a firm's key
''' takes the firm code as prefix, an unknown key reads as "", a rewritten key stays one line, and
''' values are cut to 1023 characters.
''' </summary>
Public Class AyarlarTests
    <Fact>
    Public Sub KaydedilenDegerGeriOkunur()
        OBVAVOSettings.DiaUser = "kullanici1"
        Assert.Equal("kullanici1", OBVAVOSettings.DiaUser)
    End Sub

    <Fact>
    Public Sub DonemselectFirmaAnahtariKullanir()
        OBVAVOSettings.Donemselect("12") = "3"
        OBVAVOSettings.Donemselect("") = "7"
        Dim satirlar = File.ReadAllLines(Path.Combine(Application.StartupPath, "kbbsettings.ini"))
        Assert.Contains("12donem=3", satirlar)
        Assert.Contains("donem=7", satirlar)
        ' Nothing reads the same plain donem key that the empty firm wrote.
        Assert.Equal("7", OBVAVOSettings.Donemselect(Nothing))
    End Sub

    <Fact>
    Public Sub OlmayanAnahtarBosOkunur()
        Assert.Equal("", OBVAVOSettings.Subeselect("olmayanfirma"))
    End Sub

    <Fact>
    Public Sub DegerDegistirilirVeUzunDegerKesilir()
        OBVAVOSettings.EK4 = "1"
        OBVAVOSettings.EK4 = "2,5"
        Assert.Equal("2,5", OBVAVOSettings.EK4)
        Assert.Single(File.ReadAllLines(Path.Combine(Application.StartupPath, "kbbsettings.ini")), Function(l) l.StartsWith("EK4="))
        OBVAVOSettings.EK4 = New String("x"c, 1500)
        Assert.Equal(1023, OBVAVOSettings.EK4.Length)
    End Sub
End Class
