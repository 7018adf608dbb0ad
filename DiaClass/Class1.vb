Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

''' <summary>
''' Client of DIA's v3 JSON web service: one JSON object POSTed to server/api/v3/module/json.
''' A reply carries "code" ("200" is success), "msg", and "result" for listings. Baglan keeps the
''' server and the session for the later calls.
''' </summary>
Public Class Class1
    Private Shared _sunucu As String
    Private Shared _sessionId As String

    Private Shared Function Gonder(modul As String, servis As String, istek As JObject) As JObject
        Using client As New WebClient()
            client.Encoding = Encoding.UTF8
            client.Headers(HttpRequestHeader.ContentType) = "application/json"
            Dim govde = New JObject(New JProperty(servis, istek)).ToString(Formatting.None)
            Return JObject.Parse(client.UploadString(_sunucu.TrimEnd("/"c) & "/api/v3/" & modul & "/json", govde))
        End Using
    End Function

    Private Shared Function Listele(servis As String, firmaNo As String, donemNo As String, filtre As JObject, Optional siralama As JObject = Nothing) As JObject
        Dim istek As New JObject From {{"session_id", _sessionId}, {"firma_kodu", CInt(firmaNo)}, {"donem_kodu", CInt(donemNo)},
                                       {"filters", New JArray(filtre)}}
        If siralama IsNot Nothing Then
            istek("sorts") = New JArray(siralama)
            istek("limit") = 1
        End If
        Return Gonder("scf", servis, istek)
    End Function

    Private Shared Function Basarili(cevap As JObject) As Boolean
        Return cevap.Value(Of String)("code") = "200"
    End Function

    ''' <summary>
    ''' Returns "ok" when the login is accepted, else the server's message, or the error's message
    ''' when the server can't be reached.
    ''' </summary>
    Public Shared Function Baglan(apikey As String, user As String, password As String, server As String) As String
        _sunucu = server
        Try
            Dim cevap = Gonder("sis", "login", New JObject From {{"username", user}, {"password", password},
                                                                 {"disconnect_same_user", True},
                                                                 {"params", New JObject From {{"apikey", apikey}}}})
            If Not Basarili(cevap) Then Return cevap.Value(Of String)("msg")
            _sessionId = cevap.Value(Of String)("msg")
            Return "ok"
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' "ok-->" followed by the JSON array of the customer cards with this national ID.
    ''' </summary>
    Public Shared Function GetCariKartlari(tcNo As String, firmaNo As String, donemNo As String) As String
        Try
            Dim cevap = Listele("scf_carikart_listele", firmaNo, donemNo,
                                New JObject From {{"field", "tckimlikno"}, {"operator", "="}, {"value", tcNo}})
            If Not Basarili(cevap) Then Return cevap.Value(Of String)("msg")
            Return "ok-->" & cevap("result").ToString(Formatting.None)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' "ok-->" and the next belgeno2 of the producer receipt series (invoices of turu 15): the
    ''' newest one's trailing digits incremented at the same width. No "ok-->" when there is none.
    ''' </summary>
    Public Shared Function GetMustahsilSablonNO(firmaNo As String, donemNo As String) As String
        Try
            Dim cevap = Listele("scf_fatura_listele", firmaNo, donemNo,
                                New JObject From {{"field", "turu"}, {"operator", "="}, {"value", 15}},
                                New JObject From {{"field", "belgeno2"}, {"sorttype", "DESC"}})
            If Not Basarili(cevap) Then Return cevap.Value(Of String)("msg")
            Dim son = cevap("result").Select(Function(f) f.Value(Of String)("belgeno2")).FirstOrDefault
            Dim rakam = Regex.Match(If(son, ""), "\d+$")
            If Not rakam.Success Then Return "Müstahsil makbuzu seri numarası bulunamadı"
            Return "ok-->" & son.Substring(0, rakam.Index) & (CLng(rakam.Value) + 1).ToString.PadLeft(rakam.Length, "0"c)
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Posts the invoice text built by XLSReader: its session_id_ placeholder takes the kept
    ''' session, and the loose text (single quotes, trailing commas) goes out as strict JSON.
    ''' </summary>
    Public Shared Function SetFatura(json As String) As String
        Try
            Dim istek = JObject.Parse(json.Replace("session_id_", _sessionId)).Properties.First
            Dim cevap = Gonder("scf", istek.Name, CType(istek.Value, JObject))
            Return If(Basarili(cevap), "ok", cevap.Value(Of String)("msg"))
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Class
