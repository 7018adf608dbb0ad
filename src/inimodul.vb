' Reads and writes keys in INI files through the Windows private-profile API. ReadINI copies a
' value into a 1024-character buffer and returns it, or an empty string when the key is absent;
' WriteINI shows a message box when the write fails. Both show exception messages instead of
' rethrowing.
Imports System.Text


Module inimodul
    Public Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationname As String, ByVal lpKeyname As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Auto lets the platform pick the ANSI or Unicode entry point, while the write declaration is
    ''' fixed to ANSI.
    ''' </summary>
    Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Public Function ReadINI(ByVal iSection As String, ByVal iKeyName As String, ByVal iFileName As String)
        Try
            Dim strTemp As New StringBuilder(1024)
            Dim strDefault As String = ""

            GetPrivateProfileString(iSection, iKeyName, strDefault, strTemp, strTemp.Capacity, iFileName)
            Return strTemp.ToString()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' After an exception the caller gets Nothing, not an empty string.
            Return Nothing
        End Try
    End Function
    Public Sub WriteINI(ByVal iSection As String, ByVal iKeyName As String, ByVal iNewString As String, ByVal iFileName As String)

        Try
            ' Zero means the value was not written.
            If WritePrivateProfileString(iSection, iKeyName, iNewString, iFileName) = 0 Then MsgBox("Ayar yazılamadı: " & iKeyName & " (" & iFileName & ")")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
