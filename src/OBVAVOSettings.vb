' Keeps the program's settings as string values in one INI file in the application's startup
' folder, with one shared property per key. Each getter and setter first calls Check, which
' creates an empty file if none exists, and then passes the fixed section "SETTINGS", a key and
' the file path to ReadINI or WriteINI. Nothing is cached, so every get goes back to the file and
' every set writes to it straight away. The three parameterized properties build their key from a
' caller-supplied firma prefix, so settings for each firma sit beside the fixed keys in the same
' section.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms
Public Class OBVAVOSettings

    ''' <summary>
    ''' File name only; _filePath below is built from it a single time, when the shared fields are
    ''' initialized.
    ''' </summary>
    Private Shared _fileName As String = "kbbsettings.ini"
    ''' <summary>
    ''' Anchored to Application.StartupPath, the executable's folder, not the current working
    ''' directory, so the same file is found however the program is started; because it is computed
    ''' once, later changes to _fileName would not move it.
    ''' </summary>
    Private Shared _filePath As String = Application.StartupPath & "\" & _fileName

    ''' <summary>
    ''' Every property follows this pattern: ensure the file exists, then read or write the key
    ''' named after the property in the SETTINGS section.
    ''' </summary>
    Public Shared Property MASTER_CODE As String
        Get
            ' Check runs before ReadINI so a first-run read meets an existing but empty file; the
            ' value returned for an absent key is then whatever ReadINI yields for it.
            Check()
            Return ReadINI("SETTINGS", "MASTER_CODE", _filePath)
        End Get
        Set(value As String)
            ' Setters call Check too, so WriteINI is handed a file that exists even if nothing was
            ' read before.
            Check()
            WriteINI("SETTINGS", "MASTER_CODE", value, _filePath)
        End Set
    End Property
    Public Shared Property STOPAJ As String
        Get
            Check()
            Return ReadINI("SETTINGS", "STOPAJ", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "STOPAJ", value, _filePath)
        End Set
    End Property
    Public Shared Property SSDF As String
        Get
            Check()
            Return ReadINI("SETTINGS", "SSDF", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "SSDF", value, _filePath)
        End Set
    End Property
    Public Shared Property BAGKUR As String
        Get
            Check()
            Return ReadINI("SETTINGS", "BAGKUR", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "BAGKUR", value, _filePath)
        End Set
    End Property
    Public Shared Property BORSA As String
        Get
            Check()
            Return ReadINI("SETTINGS", "BORSA", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "BORSA", value, _filePath)
        End Set
    End Property
    Public Shared Property KOMISYON As String
        Get
            Check()
            Return ReadINI("SETTINGS", "KOMISYON", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "KOMISYON", value, _filePath)
        End Set
    End Property
    Public Shared Property KOMKDV As String
        Get
            Check()
            Return ReadINI("SETTINGS", "KOMKDV", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "KOMKDV", value, _filePath)
        End Set
    End Property
    ''' <summary>
    ''' EK1 through EK4 are four independent keys with identical handling; adding another means
    ''' copying a block with its own distinct key string.
    ''' </summary>
    Public Shared Property EK1 As String
        Get
            Check()
            Return ReadINI("SETTINGS", "EK1", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "EK1", value, _filePath)
        End Set
    End Property
    Public Shared Property EK2 As String
        Get
            Check()
            Return ReadINI("SETTINGS", "EK2", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "EK2", value, _filePath)
        End Set
    End Property
    Public Shared Property EK3 As String
        Get
            Check()
            Return ReadINI("SETTINGS", "EK3", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "EK3", value, _filePath)
        End Set
    End Property
    Public Shared Property EK4 As String
        Get
            Check()
            Return ReadINI("SETTINGS", "EK4", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "EK4", value, _filePath)
        End Set
    End Property
    Public Shared Property UNITSET As String
        Get
            Check()
            Return ReadINI("SETTINGS", "UNITSET", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "UNITSET", value, _filePath)
        End Set
    End Property

    ''' <summary>
    ''' The Dia-prefixed keys share the SETTINGS section with the keys above, so every key string in
    ''' this class must stay unique across both groups or two properties would overwrite each other.
    ''' </summary>
    Public Shared Property DiaSunucu As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaSunucu", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaSunucu", value, _filePath)
        End Set
    End Property
    Public Shared Property DiaUser As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaUser", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaUser", value, _filePath)
        End Set
    End Property
    ''' <summary>
    ''' The value is passed to WriteINI exactly as received; this class applies no transformation of
    ''' its own on the way in or out.
    ''' </summary>
    Public Shared Property DiaPassword As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaPassword", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaPassword", value, _filePath)
        End Set
    End Property
    Public Shared Property DiaFirma As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaFirma", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaFirma", value, _filePath)
        End Set
    End Property
    Public Shared Property DiaDonem As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaDonem", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaDonem", value, _filePath)
        End Set
    End Property
    ''' <summary>
    ''' Stored as a string like every other key here; callers that need a number must parse it and
    ''' deal with an empty or non-numeric value themselves.
    ''' </summary>
    Public Shared Property DiaFirmaNo As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaFirmaNo", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaFirmaNo", value, _filePath)
        End Set
    End Property
    Public Shared Property DiaDonemNo As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaDonemNo", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaDonemNo", value, _filePath)
        End Set
    End Property
    Public Shared Property DiaSube As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaSube", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaSube", value, _filePath)
        End Set
    End Property
    Public Shared Property DiaDepo As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaDepo", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaDepo", value, _filePath)
        End Set
    End Property
    Public Shared Property DiaApikey As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaApikey", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaApikey", value, _filePath)
        End Set
    End Property
    Public Shared Property DiaBirimKod As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaBirimKod", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaBirimKod", value, _filePath)
        End Set
    End Property
    Public Shared Property DiaOdemePlan As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaOdemePlan", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaOdemePlan", value, _filePath)
        End Set
    End Property
    ''' <summary>
    ''' Key is the firma argument plus the suffix "donem", e.g. firma "ABC" gives key "ABCdonem"; a
    ''' Nothing firma concatenates as empty and falls back to the bare key "donem".
    ''' </summary>
    Public Shared Property Donemselect(ByVal firma As String) As String
        Get
            Check()
            Return ReadINI("SETTINGS", firma + "donem", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", firma + "donem", value, _filePath)
        End Set
    End Property
    ''' <summary>
    ''' Same scheme with suffix "sube": firma "ABC" reads and writes key "ABCsube", so a firma value
    ''' that itself ends in another firma's text could collide only if the full strings match.
    ''' </summary>
    Public Shared Property Subeselect(ByVal firma As String) As String
        Get
            Check()
            Return ReadINI("SETTINGS", firma + "sube", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", firma + "sube", value, _filePath)
        End Set
    End Property
    ''' <summary>
    ''' Same scheme with suffix "depo"; the three suffixes differ, so the donem, sube and depo
    ''' values of one firma never share a key.
    ''' </summary>
    Public Shared Property Deposelect(ByVal firma As String) As String
        Get
            Check()
            Return ReadINI("SETTINGS", firma + "depo", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", firma + "depo", value, _filePath)
        End Set
    End Property
    ''' <summary>
    ''' Like the other single-key properties, the stored text is returned unparsed.
    ''' </summary>
    Public Shared Property DiaKdv As String
        Get
            Check()
            Return ReadINI("SETTINGS", "DiaKdv", _filePath)
        End Get
        Set(value As String)
            Check()
            WriteINI("SETTINGS", "DiaKdv", value, _filePath)
        End Set
    End Property
    ''' <summary>
    ''' Creates the settings file on demand; an existing file is left untouched because File.Create
    ''' would otherwise truncate it.
    ''' </summary>
    Private Shared Sub Check()
        If Not File.Exists(_filePath) Then
            ' File.Create returns an open FileStream; closing it at once releases the handle so
            ' the following ReadINI or WriteINI call can open the file.
            File.Create(_filePath).Close()
        End If
    End Sub
End Class
