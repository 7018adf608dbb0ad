''' <summary>
''' Checks that DiaUserForm fills its boxes from the saved settings when shown, and that Save writes
''' the edited boxes back and hides the form; controls are found by name.
''' </summary>
Public Class DiaUserFormTests
    Private Shared Function Metin(form As Form, ad As String) As Control
        Return form.Controls(ad)
    End Function

    <Fact>
    Public Sub LoadKayitliDegerleriGosterir()
        OBVAVOSettings.DiaSunucu = ""
        OBVAVOSettings.DiaUser = "demo"
        OBVAVOSettings.DiaKdv = "8"
        Using form As New DiaUserForm()
            form.Show()
            ' An empty saved server shows this address instead, while a saved one is shown as
            ' stored.
            Assert.Equal("http://diademo.dia.gen.tr", Metin(form, "txt_Sunucu").Text)
            Assert.Equal("demo", Metin(form, "txt_KullaniciKodu").Text)
            Assert.Equal("8", Metin(form, "txt_kdv").Text)
        End Using
        OBVAVOSettings.DiaSunucu = "http://127.0.0.1:1"
        Using form As New DiaUserForm()
            form.Show()
            Assert.Equal("http://127.0.0.1:1", Metin(form, "txt_Sunucu").Text)
        End Using
    End Sub

    <Fact>
    Public Sub KaydetDuzenlenenDegerleriYazar()
        Using form As New DiaUserForm()
            form.Show()
            Metin(form, "txt_Sunucu").Text = "http://127.0.0.1:9"
            Metin(form, "txt_apikey").Text = "anahtar"
            Metin(form, "txt_stokkodu").Text = "00000001"
            CType(Metin(form, "btnSave"), Button).PerformClick()
            Assert.False(form.Visible)
        End Using
        ' The values are checked after the form is disposed, so they come from the settings, not
        ' the boxes.
        Assert.Equal("http://127.0.0.1:9", OBVAVOSettings.DiaSunucu)
        Assert.Equal("anahtar", OBVAVOSettings.DiaApikey)
        Assert.Equal("00000001", OBVAVOSettings.MASTER_CODE)
    End Sub
End Class
