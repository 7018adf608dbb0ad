''' <summary>
''' Holds one spreadsheet line's person, firm, amounts and deductions, plus the matched customer
''' card code and title and an Aktar flag that selects the line for invoicing.
''' </summary>
Public Class KooperatifBirligiRow
    Property Sira As Integer
    Property AdSoyad As String
    Property TCNo As String
    Property Firma As String
    Property ToplamaMerkezi As String
    Property KuruMadde As Double
    Property Miktar As Double
    Property BirimFiyat As Double
    Property BrutTutar As Double
    Property YemKesin As Double
    Property DigerKesin As Double
    Property Aktar As Boolean
    Property ARP_CODE As String
    Property ARP_DEF As String

End Class
