Imports System.IO
Imports System.Threading

''' <summary>
''' Starts the DIA stand-in on 127.0.0.1 at the port given as the first argument.
''' </summary>
Module Program
    Sub Main(args As String())
        Dim sunucu As New DiaSunucu(CInt(args(0)), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dia-data.json"))
        Console.WriteLine("DIA stand-in at http://127.0.0.1:" & args(0))
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
