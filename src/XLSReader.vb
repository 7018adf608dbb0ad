' Reads producer rows from a spreadsheet table into KooperatifBirligiRow objects, looks each
' person up as a customer card through Class1.GetCariKartlari, and then posts one invoice per
' selected, matched row through Class1.SetFatura. DataOku must run first, because it creates the
' row list that the counts, GetDataTable, SetAktar and Diaisle all read. Between the two steps a
' caller can switch rows on or off with SetAktar, using the Sira number that DataOku assigned.
' Diaisle fills a single-quoted JSON template by plain text replacement from each row and from
' OBVAVOSettings, and returns the error replies it collects.
Imports System.IO
Imports DiaClass
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class XLSReader
    ''' <summary>
    ''' Stays Nothing until DataOku runs, so the count properties and the other members would fail
    ''' if they were used before it.
    ''' </summary>
    Private _list As List(Of KooperatifBirligiRow)
    ''' <summary>
    ''' Raised once for each kept row with the running count and the total count of kept rows, so
    ''' the bar reaches its maximum on the last row.
    ''' </summary>
    Public Delegate Sub ProgressBarHandler(value As Integer, maxvalue As Integer)
    Public Event ProgressBarValue As ProgressBarHandler
    Public Shared Select_FirmaNo As String
    Public Shared Select_DonemNo As String
    ''' <summary>
    ''' Caller-set values that Diaisle inserts unchanged as the stopaj payment type and the payment
    ''' document type of every invoice.
    ''' </summary>
    Public Select_OdemeTuru As String
    Public Select_OdemeBelgeTuru As String


    ''' <summary>
    ''' Rows whose lookup found a customer card. Together with NotAllowedRowsCount this always adds
    ''' up to the list's length.
    ''' </summary>
    Public ReadOnly Property AllowedRowsCount As Integer
        Get
            Return _list.AsEnumerable.Count(Function(x) Not String.IsNullOrWhiteSpace(x.ARP_CODE))
        End Get
    End Property

    Public ReadOnly Property NotAllowedRowsCount As Integer
        Get
            Return _list.AsEnumerable.Count(Function(x) String.IsNullOrWhiteSpace(x.ARP_CODE))
        End Get
    End Property


    ''' <summary>
    ''' Rebuilds the list on every call and drops any earlier rows. The first six table rows,
    ''' indexes 0 to 5, are skipped as the header block.
    ''' </summary>
    Public Sub DataOku(table As DataTable)
        _list = New List(Of KooperatifBirligiRow)
        ' Fewer than seven rows means no data below the header block, so the list is left empty.
        If table.Rows.Count < 7 Then Exit Sub
        Dim totalcount As Integer = 0
        Dim counter As Integer = 0

        ' First pass only counts the rows that pass the same filter as the second pass, so the
        ' progress maximum is known before any slow lookup starts.
        For r = 6 To table.Rows.Count - 1
            ' A row is skipped when column 3 is blank or column 4 is not a string, for example
            ' DBNull or a number.
            If table.Rows(r).Item(3).ToString = "" Or TryCast(table.Rows(r).Item(4), String) Is Nothing Then
                Continue For
            End If
            totalcount += 1
        Next

        For r = 6 To table.Rows.Count - 1
            If table.Rows(r).Item(3).ToString = "" Or TryCast(table.Rows(r).Item(4), String) Is Nothing Then
                Continue For
            End If
            counter += 1
            ' Lets the form repaint the progress bar and stay responsive, because each row waits
            ' on a blocking lookup call.
            Application.DoEvents()
            RaiseEvent ProgressBarValue(counter, totalcount)
            Dim row = New KooperatifBirligiRow()
            ' Sira is the 1-based position among kept rows, not the sheet row index, and it is
            ' unique within the list.
            row.Sira = counter
            row.AdSoyad = table.Rows(r).Item(4)
            row.TCNo = table.Rows(r).Item(6)
            row.Firma = table.Rows(r).Item(7)
            row.ToplamaMerkezi = table.Rows(r).Item(9)
            ' KuruMadde is converted straight from the cell, without the text reformatting applied
            ' to columns 14 to 19.
            row.KuruMadde = table.Rows(r).Item(12)
            ' Drops thousands commas and turns the decimal dot into a comma, so that CDbl reads
            ' the value under a comma-decimal culture. For example, "1,234.50" becomes "1234,50",
            ' which is read as 1234.5.
            row.Miktar = CDbl(table.Rows(r).Item(14).ToString.Replace(",", "").Replace(".", ","))
            row.BirimFiyat = CDbl(table.Rows(r).Item(15).ToString.Replace(",", "").Replace(".", ","))
            row.BrutTutar = CDbl(table.Rows(r).Item(17).ToString.Replace(",", "").Replace(".", ","))
            Dim yemkesin As String = table.Rows(r).Item(18).ToString.Replace(",", "").Replace(".", ",")
            ' An empty cell or the text "null" gives 0. Any other text is converted implicitly to
            ' Double.
            row.YemKesin = If(yemkesin = "" Or yemkesin = "null", 0, yemkesin)
            Dim digkesin As String = table.Rows(r).Item(19).ToString.Replace(",", "").Replace(".", ",")
            row.DigerKesin = If(digkesin = "" Or digkesin = "null", 0, digkesin)
            row.ARP_CODE = ""
            row.ARP_DEF = ""
            row.Aktar = False
            ' The customer lookup is by national ID. A leading "ok-->" marks a successful reply
            ' and is stripped before JSON parsing; any other reply is an error and matches none.
            Dim lststr As String = Class1.GetCariKartlari(table.Rows(r).Item(6), OBVAVOSettings.DiaFirmaNo, OBVAVOSettings.DiaDonemNo)
            If lststr.IndexOf("ok-->") > -1 Then lststr = lststr.Replace("ok-->", "") Else lststr = "[]"
            Dim cariList As JArray = JArray.Parse(lststr)
            ' When several cards match, the last one wins. When none match, ARP_CODE stays empty
            ' and Aktar stays False, so Diaisle skips the row.
            For Each cari As JObject In cariList
                row.ARP_CODE = cari.SelectToken("carikartkodu").ToString
                row.ARP_DEF = cari.SelectToken("unvan").ToString
                row.Aktar = True
            Next

            _list.Add(row)
        Next
    End Sub

    Dim newPropertyValue As String

    Public Property NewProperty() As String
        Get
            Return newPropertyValue
        End Get
        Set(ByVal Value As String)
            newPropertyValue = Value
        End Set
    End Property


    Public Function GetDataTable() As DataTable
        Return SOLRETORAssets.SOLRETORConverter.ConvertToDataTable(_list)
    End Function

    ''' <summary>
    ''' First throws if no row has this Sira value.
    ''' </summary>
    Public Sub SetAktar(value As Boolean, sira As Integer)
        ' Because Sira values are unique, at most one row can match.
        _list.Where(Function(x) x.Sira = sira).First.Aktar = value
    End Sub

    ''' <summary>
    ''' Escapes a value as a JSON string delimited by single quotes, then removes the outer quotes
    ''' so the text fits inside the template's own quotes. For example, a'b becomes 'a\'b', which is
    ''' returned as a\'b. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function JsonMetin(value As String) As String
        Dim quoted As String = JsonConvert.ToString(If(value, ""), "'"c)
        Return quoted.Substring(1, quoted.Length - 2)
    End Function

    ''' <summary>
    ''' Sends one invoice for each row that has Aktar set and a card code. Returns the failure
    ''' replies joined by newlines, so an empty result means that no request failed.
    ''' </summary>
    Public Function Diaisle(datetime As DateTime) As String
        Dim MASTER_CODE As String = OBVAVOSettings.MASTER_CODE
        ' Settings percentages switch a comma decimal to a dot for the request text, so "1,5"
        ' becomes "1.5".
        Dim STOPAJ As String = OBVAVOSettings.STOPAJ.Replace(",", ".") 'yuzde
        Dim SSDF As String = OBVAVOSettings.SSDF.Replace(",", ".")
        Dim BAGKUR As String = OBVAVOSettings.BAGKUR.Replace(",", ".")
        Dim BORSA As String = OBVAVOSettings.BORSA.Replace(",", ".")
        Dim KOMISYON As String = OBVAVOSettings.KOMISYON.Replace(",", ".")
        Dim KOMKDV As String = OBVAVOSettings.KOMKDV.Replace(",", ".")
        Dim EK1 As String = OBVAVOSettings.EK1.Replace(",", ".")
        Dim EK2 As String = OBVAVOSettings.EK2.Replace(",", ".")
        Dim EK3 As String = OBVAVOSettings.EK3.Replace(",", ".")
        Dim EK4 As String = OBVAVOSettings.EK4.Replace(",", ".")
        Dim Select_birimkod As String = OBVAVOSettings.DiaBirimKod
        Dim json_data As String = ""
        Dim LogError As String = ""
        ' The date comes from the parameter, but the time comes from the clock when the call
        ' starts, and every invoice in the loop shares both.
        Dim nowdate As String = datetime.ToString("yyyy-MM-dd")
        Dim nowtime As String = Format(Date.Now.Hour, "00") & ":" & Format(Date.Now.Minute, "00") & ":" & Format(Date.Now.Second, "00")

        Dim faturasablon As String = ""
        For Each row In _list
            If Not row.Aktar Then Continue For
            If String.IsNullOrWhiteSpace(row.ARP_CODE) Then Continue For
            ' The slip number is built again for each row from the current year, month, day, hour,
            ' minute and millisecond.
            Dim fisnumara As String = Now.Year & Format(Date.Now.Month, "00") & Format(Date.Now.Day, "00") & Format(Date.Now.Hour, "00") & Format(Date.Now.Minute, "00") & Format(Date.Now.Millisecond, "000")

            ' Placeholder tokens are swapped in by String.Replace, which replaces every
            ' occurrence. DEPOKEY_ and SUBEKEY_ sit unquoted at card level, so their raw setting
            ' text becomes the JSON value there, while the line item's DEPOKEY_ sits inside
            ' quotes.
            faturasablon = "{'scf_fatura_ekle' : 
                                    {'session_id': 'session_id_',
                                     'firma_kodu': firmano_str_,
                                     'donem_kodu': donemno_str_,
                                     'kart': {
                                                
                                                'belgeno2': 'belgeno2_',
                                                'fisno': 'fisnumara_',
                                                'tarih': 'now_',
                                                'saat': 'saat_',
                                                '_key_scf_carikart': {'carikartkodu': 'ARP_CODE_'},
                                                '_key_scf_odeme_plani': {'kodu': 'odemeplanikodu'},
                                                'turu': 15,
                                                
                                                'efaturasenaryosu': '6',
                                                'mustahsil_tamam': 'f',
                                                'emustahsil_durum': '1',
                                                
                                                'odemeislemli': 't',
                                                'emustahsilgonderimsekli': 'K',
                                                
                                                

                                                '_key_sis_doviz': {'adi': 'TL'},
                                                '_key_sis_doviz_raporlama': {'adi': 'TL'},
                                                'dovizkuru': '1.000000',
                                                'raporlamadovizkuru': '1.000000',
                                                'aciklama1': 'aciklama1_',
                                                'aciklama2': 'aciklama2_',
                                                '_key_sis_depo_source': DEPOKEY_,
												'_key_sis_sube_source': SUBEKEY_,
                                                'stopajyuzde': 'stopajyuzde_',
                                                'ssdfyuzde': 'ssdfyuzde_',
                                                'bagkuryuzde': 'bagkuryuzde_',
                                                'borsayuzde': 'borsayuzde_',
                                                'komisyonyuzde': 'komisyonyuzde_',
                                                'komisyonkdvyuzde': 'komisyonkdvyuzde_',
                                                'ek1yuzde': 'ek1yuzde_',
                                                'ek2yuzde': 'ek2yuzde_',
                                                'ek3yuzde': 'ek3yuzde_',
                                                'ek4yuzde': 'ek4yuzde_',
                                                'stopajodemeturu': 'stopajodemeturu_',
                                                'odemebelgeturu': 'odemebelgeturu_',
                                                
                                                'm_kalemler': [{
                                                                '_key_sis_doviz': {'adi': 'TL'},
                                                                'dovizkuru': '1.000000',
                                                                '_key_kalemturu': {'stokkartkodu': 'stokkartkodu_'} ,
                                                                '_key_scf_kalem_birimleri': {'birimkod': 'kalem_birimleri_'},
                                                                '_key_sis_depo_source': 'DEPOKEY_',
                                                                'anamiktar': 'anamiktar_',
                                                                'miktar': 'miktar_',
                                                                'birimfiyati': 'birimfiyati_',
                                                                'kalemturu': 'MLZM',
                                                                'kdv': 'kdv_',
                                                                'kdvdurumu': 'H',
                                                                'sirano': 1,
                                                               

	                                                            }]
                                             }
                                    }
                        }"

            ' The template text is reassigned on every iteration, so each row starts from the
            ' untouched placeholders.
            json_data = faturasablon

            ' A document number is requested for each invoice. If the reply does not contain
            ' "ok-->", the belgeno2 field is left empty.
            Dim belgeno2 As String = Class1.GetMustahsilSablonNO(OBVAVOSettings.DiaFirmaNo, OBVAVOSettings.DiaDonemNo)
            json_data = json_data.Replace("firmano_str_", OBVAVOSettings.DiaFirmaNo)
            json_data = json_data.Replace("donemno_str_", OBVAVOSettings.DiaDonemNo)
            json_data = json_data.Replace("fisnumara_", fisnumara)
            If belgeno2.IndexOf("ok-->") > -1 Then json_data = json_data.Replace("belgeno2_", belgeno2.Replace("ok-->", "")) Else json_data = json_data.Replace("belgeno2_", "")
            json_data = json_data.Replace("stopajodemeturu_", Select_OdemeTuru)
            json_data = json_data.Replace("odemebelgeturu_", Select_OdemeBelgeTuru)
            json_data = json_data.Replace("now_", nowdate)
            json_data = json_data.Replace("saat_", nowtime)
            json_data = json_data.Replace("DEPOKEY_", OBVAVOSettings.DiaDepo)
            json_data = json_data.Replace("SUBEKEY_", OBVAVOSettings.DiaSube)
            ' Only the free-text row fields go through JsonMetin. Settings values are inserted
            ' without escaping.
            json_data = json_data.Replace("ARP_CODE_", JsonMetin(row.ARP_CODE))
            json_data = json_data.Replace("odemeplanikodu", OBVAVOSettings.DiaOdemePlan)
            json_data = json_data.Replace("kdv_", OBVAVOSettings.DiaKdv)
            json_data = json_data.Replace("stopajyuzde_", STOPAJ)
            json_data = json_data.Replace("ssdfyuzde_", SSDF)
            json_data = json_data.Replace("bagkuryuzde_", BAGKUR)
            json_data = json_data.Replace("borsayuzde_", BORSA)
            json_data = json_data.Replace("komisyonyuzde_", KOMISYON)
            json_data = json_data.Replace("komisyonkdvyuzde_", KOMKDV)
            json_data = json_data.Replace("ek1yuzde_", EK1)
            json_data = json_data.Replace("ek2yuzde_", EK2)
            ' The ratio is formatted with the current culture, its dots are dropped and its comma
            ' is turned into a dot. For example, YemKesin 50 on BrutTutar 400 gives 12.5, shown as
            ' "12,5" under a comma-decimal culture, which becomes "12.5".
            json_data = json_data.Replace("ek3yuzde_", Replace(Replace(row.YemKesin * 100 / row.BrutTutar, ".", ""), ",", "."))
            json_data = json_data.Replace("ek4yuzde_", Replace(Replace(row.DigerKesin * 100 / row.BrutTutar, ".", ""), ",", "."))
            json_data = json_data.Replace("stokkartkodu_", MASTER_CODE)
            json_data = json_data.Replace("kalem_birimleri_", Select_birimkod)
            ' This must run before the "miktar_" replacement, because "miktar_" is contained in
            ' "anamiktar_", and replacing it first would leave "ana" followed by the value.
            json_data = json_data.Replace("anamiktar_", Replace(Replace(row.Miktar, ".", ""), ",", "."))
            json_data = json_data.Replace("miktar_", Replace(Replace(row.Miktar, ".", ""), ",", "."))
            json_data = json_data.Replace("birimfiyati_", Replace(Replace(row.BirimFiyat, ".", ""), ",", "."))
            json_data = json_data.Replace("aciklama1_", JsonMetin(row.Firma))
            json_data = json_data.Replace("aciklama2_", JsonMetin(row.ToplamaMerkezi))

            ' The file is overwritten for every row, so after the loop it holds only the last
            ' request sent.
            File.WriteAllText(Application.StartupPath & "\Add_FaturaData.txt", json_data)
            ' Only the exact reply "ok" counts as success. Any other reply is appended to the
            ' returned log.
            Dim satir As String = Class1.SetFatura(json_data)
            If satir = "ok" Then

            Else
                LogError &= satir & Environment.NewLine
            End If
        Next
        Return LogError
    End Function

End Class
