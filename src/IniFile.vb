' Reads and writes string settings in an INI file through the kernel32 profile-string functions,
' always using the one path fixed by the chosen constructor. Nothing is cached, so each call goes
' straight to the file.
Imports System.Text
Imports System.Runtime.InteropServices

Public NotInheritable Class IniFile
    Private configPath As String

    ' API functions
    <DllImport("kernel32.dll")> _
    Private Shared Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    End Function

    <DllImport("kernel32.dll")> _
    Private Shared Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    End Function

    ' Constructors
    Public Sub New(ByVal iniPath As String)
        configPath = iniPath

    End Sub 'New

    Public Sub New()
        ' With no path given, the file sits in the startup folder and is named after the product
        ' plus .ini.
        configPath = System.Windows.Forms.Application.StartupPath & "\" & System.Windows.Forms.Application.ProductName & ".ini"

    End Sub 'New

    ' Read string value
    Public Function ReadValue(ByVal sectionName As String, ByVal keyName As String, ByVal defaultValue As String) As String
        Dim returnValue As New StringBuilder(256)
        ' Values longer than the 256-character buffer come back cut short, and a missing section
        ' or key yields defaultValue.
        GetPrivateProfileString(sectionName, keyName, defaultValue, returnValue, 256, configPath)
        Return returnValue.ToString()

    End Function 'ReadValue

    ' Write string value
    Public Sub WriteValue(ByVal sectionName As String, ByVal keyName As String, ByVal value As String)
        ' Nothing also takes this branch, since VB compares Nothing equal to an empty string, so
        ' the key is written with an empty value, not removed.
        If value = String.Empty Then
            WritePrivateProfileString(sectionName, keyName, String.Empty, configPath)
        Else
            ' Because of the trim, a value of only spaces is stored as empty.
            value = value.Trim()
            WritePrivateProfileString(sectionName, keyName, value, configPath)
        End If

    End Sub 'WriteValue

End Class
