Imports System.IO

''' <summary>
''' Reads an ini file made of [section] headers and key=value lines; section and key names are
''' compared without regard to case.
''' </summary>
Public Class IniFile
    Private ReadOnly sections As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Adds the file's keys to those already loaded unless append is False, which starts afresh.
    ''' Lines before the first header, comments and lines without "=" are skipped.
    ''' </summary>
    Public Sub Load(ByVal sFileName As String, ByVal bAppend As Boolean)
        If Not bAppend Then sections.Clear()
        Dim current As Dictionary(Of String, String) = Nothing
        For Each line As String In File.ReadAllLines(sFileName)
            line = line.Trim()
            If line.StartsWith("[") And line.EndsWith("]") Then
                Dim name As String = line.Substring(1, line.Length - 2).Trim()
                If Not sections.TryGetValue(name, current) Then
                    current = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    sections(name) = current
                End If
            ElseIf current IsNot Nothing And line.Contains("=") And Not line.StartsWith(";") Then
                Dim eq As Integer = line.IndexOf("=")
                current(line.Substring(0, eq).Trim()) = line.Substring(eq + 1).Trim()
            End If
        Next
    End Sub

    ''' <summary>
    ''' The key's value, or "" when the section or the key is missing.
    ''' </summary>
    Public Function GetKeyValue(ByVal sSection As String, ByVal sKey As String) As String
        Dim keys As Dictionary(Of String, String) = Nothing
        Dim value As String = ""
        If sections.TryGetValue(sSection, keys) AndAlso keys.TryGetValue(sKey, value) Then Return value
        Return ""
    End Function
End Class
