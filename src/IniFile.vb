Namespace acs
''' <summary>
''' Reads and writes one INI file. A missing file, section or key gives the default, and every
''' write goes to the file at once, keeping the other keys.
''' </summary>
Public Class IniFile
    Private m_strPath As String
    Private m_objParser As New IniParser.FileIniDataParser

    Public Sub New(ByVal strPath As String)
        m_strPath = strPath
        ' written as key=value, the way Windows' profile functions write it
        m_objParser.Parser.Configuration.AssigmentSpacer = ""
    End Sub

    Private Function ReadData() As IniParser.Model.IniData
        If Not FileExists(m_strPath) Then Return New IniParser.Model.IniData
        Return m_objParser.ReadFile(m_strPath)
    End Function

    Public Function GetString(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
        Dim strValue As String = ReadData()(strSection)(strKey)
        Return IIf(strValue Is Nothing, strDefault, strValue)
    End Function

    Public Function GetInteger(ByVal strSection As String, ByVal strKey As String, ByVal intDefault As Integer) As Integer
        Dim intValue As Integer
        If Integer.TryParse(GetString(strSection, strKey, ""), intValue) Then Return intValue
        Return intDefault
    End Function

    Public Sub WriteString(ByVal strSection As String, ByVal strKey As String, ByVal strValue As String)
        Dim objData As IniParser.Model.IniData = ReadData()
        objData(strSection)(strKey) = strValue
        m_objParser.WriteFile(m_strPath, objData, New System.Text.UTF8Encoding(False))
    End Sub

    Public Sub WriteInteger(ByVal strSection As String, ByVal strKey As String, ByVal intValue As Integer)
        WriteString(strSection, strKey, CStr(intValue))
    End Sub
End Class
End Namespace
