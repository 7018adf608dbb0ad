Imports System.IO
Imports ExcelDataReader

Public Class AnaForm
    Private WithEvents _reader As New XLSReader

    ''' <summary>
    ''' The first sheet, one column per field, each cell as the reader gives it (text as String,
    ''' numbers as Double, blanks as DBNull), which DataOku's filters rely on.
    ''' </summary>
    Public Shared Function ExcelOku(dosya As String) As DataTable
        Dim tablo As New DataTable
        Using akis = File.OpenRead(dosya), okuyucu = ExcelReaderFactory.CreateReader(akis)
            For i = 0 To okuyucu.FieldCount - 1
                tablo.Columns.Add("F" & i, GetType(Object))
            Next
            While okuyucu.Read()
                Dim satir = tablo.NewRow()
                For i = 0 To okuyucu.FieldCount - 1
                    satir(i) = If(okuyucu.GetValue(i), DBNull.Value)
                Next
                tablo.Rows.Add(satir)
            End While
        End Using
        Return tablo
    End Function

    ''' <summary>
    ''' Connects with the saved settings, reads the file and shows its rows. Returns the message to
    ''' show, or "" when the rows are shown.
    ''' </summary>
    Public Function DosyaOku(dosya As String) As String
        Dim giris = DiaClass.Class1.Baglan(OBVAVOSettings.DiaApikey, OBVAVOSettings.DiaUser, OBVAVOSettings.DiaPassword, OBVAVOSettings.DiaSunucu)
        If giris <> "ok" Then Return "DiaMesaj-->" + giris
        Try
            _reader.DataOku(ExcelOku(dosya))
            DataGridView1.DataSource = _reader.GetDataTable()
            lblAktarilabilir.Text = "Aktarılabilir: " & _reader.AllowedRowsCount
            lblCariYok.Text = "Cari bulunamayan: " & _reader.NotAllowedRowsCount
            btnAktar.Enabled = True
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Posts the ticked rows with the chosen date; returns the refused rows' messages.
    ''' </summary>
    Public Function Aktar() As String
        _reader.Select_OdemeTuru = txt_OdemeTuru.Text
        _reader.Select_OdemeBelgeTuru = txt_OdemeBelgeTuru.Text
        Return _reader.Diaisle(DateTimePicker1.Value)
    End Function

    Private Sub btnDiaAyar_Click(sender As Object, e As EventArgs) Handles btnDiaAyar.Click
        Using form As New DiaUserForm
            form.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnDosyaAc_Click(sender As Object, e As EventArgs) Handles btnDosyaAc.Click
        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Return
        Dim mesaj = DosyaOku(OpenFileDialog1.FileName)
        If mesaj <> "" Then MessageBox.Show(mesaj)
    End Sub

    Private Sub btnAktar_Click(sender As Object, e As EventArgs) Handles btnAktar.Click
        Dim hatalar = Aktar()
        If hatalar = "" Then
            MessageBox.Show("Aktarım tamamlandı.")
            Return
        End If
        Using form As New HataForm
            form.MemoEdit1.Text = hatalar
            form.ShowDialog(Me)
        End Using
    End Sub

    Private Sub _reader_ProgressBarValue(value As Integer, maxvalue As Integer) Handles _reader.ProgressBarValue
        ProgressBar1.Maximum = maxvalue
        ProgressBar1.Value = value
    End Sub

    ' A ticked or cleared Aktar box is committed at once, so the row's choice reaches the reader.
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        If DataGridView1.IsCurrentCellDirty Then DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If e.RowIndex < 0 OrElse DataGridView1.Columns(e.ColumnIndex).Name <> "Aktar" Then Return
        Dim satir = DataGridView1.Rows(e.RowIndex)
        _reader.SetAktar(satir.Cells("Aktar").Value, satir.Cells("Sira").Value)
    End Sub
End Class
