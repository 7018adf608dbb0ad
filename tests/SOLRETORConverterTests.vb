''' <summary>
''' Checks that ConvertToDataTable makes one typed column per public property of
''' KooperatifBirligiRow and one row per item.
''' </summary>
Public Class SOLRETORConverterTests
    <Fact>
    Public Sub SutunTurleriVeDegerler()
        Dim satirlar As New List(Of KooperatifBirligiRow) From {
            New KooperatifBirligiRow With {.Sira = 1, .AdSoyad = "AHMET", .Miktar = 12.5, .Aktar = True},
            New KooperatifBirligiRow With {.Sira = 2}}
        Dim tablo = SOLRETORAssets.SOLRETORConverter.ConvertToDataTable(satirlar)
        Assert.Equal(14, tablo.Columns.Count)
        Assert.Equal(GetType(Double), tablo.Columns("Miktar").DataType)
        Assert.Equal(GetType(Boolean), tablo.Columns("Aktar").DataType)
        Assert.Equal(2, tablo.Rows.Count)
        Assert.Equal("AHMET", tablo.Rows(0)("AdSoyad"))
        Assert.Equal(12.5, tablo.Rows(0)("Miktar"))
        ' The second row's AdSoyad was never set, and a Nothing value is stored as DBNull.
        Assert.Equal(DBNull.Value, tablo.Rows(1)("AdSoyad"))
    End Sub
End Class
