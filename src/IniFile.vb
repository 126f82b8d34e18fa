' Reads and writes single keys of an INI file through the ANSI Win32 profile functions, using the
' path held by the instance.
Imports System.Text

Public Class IniFile
    Private _Path As String

    ' Section -> Claves de configuración
    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, _
                                                    ByVal lpKeyName As String, _
                                                    ByVal lpDefault As String, _
                                                    ByVal lpReturnedString As StringBuilder, _
                                                    ByVal nSize As Int32, _
                                                    ByVal lpFileName As String) As Int32

    ' Configuraciones -> Escribir
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, _
                                                      ByVal lpKeyName As String, _
                                                      ByVal lpString As String, _
                                                      ByVal lpFileName As String) As Int32

    ' Propiedad de ruta
    Property Path() As String
        Get
            Return _Path
        End Get
        Set(value As String)
            _Path = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing is opened here; each read or write passes the current Path to Win32, so changing
    ''' Path redirects later calls.
    ''' </summary>
    Sub New(ByVal IniPath As String)
        _Path = IniPath
    End Sub

    ''' <summary>
    ''' A missing file, section or key yields an empty string because the default passed is empty;
    ''' the 255-character buffer limits how much of a value comes back.
    ''' </summary>
    Function ReadValue(ByVal section As String, ByVal key As String) As String
        Dim sb As New StringBuilder(255)
        GetPrivateProfileString(section, key, "", sb, 255, Path)
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Writes straight to the file named by Path; the value is stored as text, so callers convert
    ''' numbers when reading back.
    ''' </summary>
    Sub WriteValue(ByVal section As String, ByVal key As String, ByVal value As String)
        WritePrivateProfileString(section, key, value, Path)
    End Sub

End Class
