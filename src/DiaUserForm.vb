' Shows the stored Dia connection settings for editing, tests a login with them, and lists account
' cards from the server. On load, the text boxes are filled from OBVAVOSettings, and Save writes
' every box back before closing. Connect passes the API key, user, password and server from the
' boxes to Baglan and reports the reply. The card fetch takes its firm and period numbers from
' OBVAVOSettings rather than from this form, parses the JSON reply and shows each card's code and
' title.
Imports Newtonsoft.Json.Linq
Public Class DiaUserForm
    Private Sub DiaUserForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt_Sifre.PasswordChar = "*"
        txt_KullaniciKodu.Text = OBVAVOSettings.DiaUser
        txt_Sifre.Text = OBVAVOSettings.DiaPassword
        ' When no server is stored, the box keeps whatever value it already holds.
        If OBVAVOSettings.DiaSunucu <> "" Then
            txt_Sunucu.Text = OBVAVOSettings.DiaSunucu
        End If
        txt_apikey.Text = OBVAVOSettings.DiaApikey
        txt_stokkodu.Text = OBVAVOSettings.MASTER_CODE
        txt_birimkod.Text = OBVAVOSettings.DiaBirimKod
        txt_odemeplan.Text = OBVAVOSettings.DiaOdemePlan

        txt_kdv.Text = OBVAVOSettings.DiaKdv
    End Sub

    Private Sub btnBaglan_Click(sender As Object, e As EventArgs) Handles btnBaglan.Click
        Dim getLoginRes = DiaClass.Class1.Baglan(txt_apikey.Text,
                                          txt_KullaniciKodu.Text,
                                          txt_Sifre.Text,
                                          txt_Sunucu.Text)
        ' Only the exact reply "ok" counts as success; any other string is shown as the server's
        ' message.
        If getLoginRes = "ok" Then
            MessageBox.Show("Login başarılı Firma Dönem Seçiniz.")


        Else
            MessageBox.Show("DiaMesaj-->" + getLoginRes)
        End If

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Every box is copied back, including unchanged ones, so an emptied box overwrites the
        ' stored value with an empty string.
        OBVAVOSettings.DiaSunucu = txt_Sunucu.Text
        OBVAVOSettings.DiaUser = txt_KullaniciKodu.Text
        OBVAVOSettings.DiaPassword = txt_Sifre.Text
        OBVAVOSettings.DiaApikey = txt_apikey.Text
        OBVAVOSettings.MASTER_CODE = txt_stokkodu.Text
        OBVAVOSettings.DiaBirimKod = txt_birimkod.Text
        OBVAVOSettings.DiaOdemePlan = txt_odemeplan.Text
        OBVAVOSettings.DiaKdv = txt_kdv.Text
        Me.Close()
    End Sub

    Private Sub btnCariGetir_Click(sender As Object, e As EventArgs) Handles btnCariGetir.Click
        ' The firm and period numbers are read from the settings, so they are not typed on this
        ' form.
        Dim getCariRes = DiaClass.Class1.GetCariKartlari("P01095", OBVAVOSettings.DiaFirmaNo, OBVAVOSettings.DiaDonemNo)
        ' A successful reply carries an "ok-->" prefix ahead of the JSON array; it is removed so
        ' JArray.Parse sees only the array. A reply without it is an error and is shown as the message.
        If (getCariRes.IndexOf("ok-->") > -1) Then
            getCariRes = getCariRes.Replace("ok-->", "")
        Else
            MessageBox.Show("DiaMesaj-->" + getCariRes)
            Exit Sub
        End If
        Dim cariList = JArray.Parse(getCariRes)
        ' Each record opens its own message box, so a reply of 40 cards takes 40 clicks to get
        ' through.
        For Each obj As JObject In cariList
            MsgBox(obj.SelectToken("carikartkodu").ToString +
             "--" +
             obj.SelectToken("unvan").ToString)
        Next
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
