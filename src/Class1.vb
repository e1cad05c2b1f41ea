Imports System.Collections.Generic
Imports System.IO

''' <summary>
''' Reads and writes "key=value" lines under "[section]" headers in one INI file. Section and key
''' names match without regard to case.
''' </summary>
Public Class Class1
    Private ReadOnly strFile As String

    Public Sub New(ByVal fileName As String)
        strFile = fileName
    End Sub

    ''' <summary>The value of the key, or strDefault when the file, section or key is absent.</summary>
    Public Function GetIniString(ByVal section As String, ByVal key As String, ByVal strDefault As String) As String
        Dim lines = ReadLines()
        Dim i = FindKey(lines, section, key)
        If i < 0 Then Return strDefault
        Return lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
    End Function

    ''' <summary>Sets the key, adding it or its section when absent; every other line is kept.</summary>
    Public Sub SetIniString(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines = ReadLines()
        Dim i = FindKey(lines, section, key)
        If i >= 0 Then
            lines(i) = key & "=" & value
        Else
            Dim s = FindSection(lines, section)
            If s < 0 Then
                lines.Add("[" & section & "]")
                s = lines.Count - 1
            End If
            ' The new key goes after the last non-blank line of its section.
            Dim last = s
            For j = s + 1 To lines.Count - 1
                If lines(j).Trim().StartsWith("[") Then Exit For
                If lines(j).Trim() <> "" Then last = j
            Next
            lines.Insert(last + 1, key & "=" & value)
        End If
        File.WriteAllLines(strFile, lines)
    End Sub

    Private Function ReadLines() As List(Of String)
        If Not File.Exists(strFile) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(strFile))
    End Function

    Private Shared Function FindSection(lines As List(Of String), section As String) As Integer
        For i = 0 To lines.Count - 1
            If String.Equals(lines(i).Trim(), "[" & section & "]", StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Private Shared Function FindKey(lines As List(Of String), section As String, key As String) As Integer
        Dim s = FindSection(lines, section)
        If s < 0 Then Return -1
        For i = s + 1 To lines.Count - 1
            Dim line = lines(i).Trim()
            If line.StartsWith("[") Then Exit For
            Dim eq = line.IndexOf("="c)
            If eq > 0 AndAlso String.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function
End Class
