Imports System.IO

Namespace Org.Mentalis.Files
    ''' <summary>
    ''' Reads and writes an INI file in managed code. Section and key names match without regard
    ''' to case, as in Windows INI files. A missing file reads as empty; the first write creates
    ''' it. Every call reads the file anew and every write saves it at once, so two readers of the
    ''' same file always agree; other lines, such as comments, are kept as they are.
    ''' </summary>
    Public Class IniReader
        Private fileName As String
        Private currentSection As String = ""

        Public Sub New(ByVal file As String)
            fileName = file
        End Sub

        ''' <summary>
        ''' The section that Write(key, value) writes into.
        ''' </summary>
        Public Property Section() As String
            Get
                Return currentSection
            End Get
            Set(ByVal value As String)
                currentSection = value
            End Set
        End Property

        Public Function ReadString(ByVal section As String, ByVal key As String, Optional ByVal defVal As String = "") As String
            Dim lines As List(Of String) = readLines()
            Dim i As Integer = findKey(lines, section, key)
            If i < 0 Then Return defVal
            Return lines(i).Substring(lines(i).IndexOf("=") + 1).Trim
        End Function

        Public Function ReadInteger(ByVal section As String, ByVal key As String, Optional ByVal defVal As Integer = 0) As Integer
            Dim result As Integer
            If Integer.TryParse(ReadString(section, key, ""), result) Then Return result
            Return defVal
        End Function

        Public Function ReadDouble(ByVal section As String, ByVal key As String, Optional ByVal defVal As Double = 0) As Double
            Dim result As Double
            If Double.TryParse(ReadString(section, key, ""), result) Then Return result
            Return defVal
        End Function

        ''' <summary>
        ''' "True"/"False" in any case, or a number (0 is False).
        ''' </summary>
        Public Function ReadBoolean(ByVal section As String, ByVal key As String, Optional ByVal defVal As Boolean = False) As Boolean
            Dim txt As String = ReadString(section, key, "")
            Dim result As Boolean, num As Integer
            If Boolean.TryParse(txt, result) Then Return result
            If Integer.TryParse(txt, num) Then Return num <> 0
            Return defVal
        End Function

        ''' <summary>
        ''' Replaces the key's value, or adds the key at the end of its section, adding the section
        ''' at the end of the file when it is missing.
        ''' </summary>
        Public Sub Write(ByVal section As String, ByVal key As String, ByVal value As String)
            Dim lines As List(Of String) = readLines()
            Dim i As Integer = findKey(lines, section, key)
            If i > -1 Then
                lines(i) = lines(i).Substring(0, lines(i).IndexOf("=") + 1) & value
            Else
                Dim start As Integer = findSection(lines, section)
                If start < 0 Then
                    lines.Add("[" & section & "]")
                    lines.Add(key & "=" & value)
                Else
                    Dim last As Integer = start
                    For j As Integer = start + 1 To sectionEnd(lines, start) - 1
                        If lines(j).Trim <> "" Then last = j
                    Next
                    lines.Insert(last + 1, key & "=" & value)
                End If
            End If
            saveLines(lines)
        End Sub

        Public Sub Write(ByVal key As String, ByVal value As String)
            Write(currentSection, key, value)
        End Sub

        Public Function GetSectionNames() As ArrayList
            Dim names As New ArrayList
            For Each line As String In readLines()
                If isSectionLine(line) Then names.Add(sectionName(line))
            Next
            Return names
        End Function

        ''' <summary>
        ''' The keys of the section in file order; empty when the section is missing.
        ''' </summary>
        Public Function getAllKeys(ByVal section As String) As ArrayList
            Dim keys As New ArrayList
            Dim lines As List(Of String) = readLines()
            Dim start As Integer = findSection(lines, section)
            If start > -1 Then
                For j As Integer = start + 1 To sectionEnd(lines, start) - 1
                    If isKeyLine(lines(j)) Then keys.Add(lines(j).Substring(0, lines(j).IndexOf("=")).Trim)
                Next
            End If
            Return keys
        End Function

        Public Sub DeleteSection(ByVal section As String)
            Dim lines As List(Of String) = readLines()
            Dim start As Integer = findSection(lines, section)
            If start < 0 Then Return
            lines.RemoveRange(start, sectionEnd(lines, start) - start)
            saveLines(lines)
        End Sub

        Private Function readLines() As List(Of String)
            If Not File.Exists(fileName) Then Return New List(Of String)
            Return New List(Of String)(File.ReadAllLines(fileName, Text.Encoding.Default))
        End Function

        Private Sub saveLines(ByVal lines As List(Of String))
            Dim dir As String = Path.GetDirectoryName(fileName)
            If dir <> "" Then Directory.CreateDirectory(dir)
            File.WriteAllLines(fileName, lines.ToArray, Text.Encoding.Default)
        End Sub

        Private Function isSectionLine(ByVal line As String) As Boolean
            line = line.Trim
            Return line.StartsWith("[") And line.EndsWith("]")
        End Function

        Private Function sectionName(ByVal line As String) As String
            line = line.Trim
            Return line.Substring(1, line.Length - 2).Trim
        End Function

        Private Function isKeyLine(ByVal line As String) As Boolean
            Return line.IndexOf("=") > 0 And Not line.TrimStart.StartsWith(";")
        End Function

        ''' <summary>
        ''' The index of the section's header line, or -1.
        ''' </summary>
        Private Function findSection(ByVal lines As List(Of String), ByVal section As String) As Integer
            For i As Integer = 0 To lines.Count - 1
                If isSectionLine(lines(i)) AndAlso String.Equals(sectionName(lines(i)), section, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>
        ''' The index of the next section's header line, or the line count.
        ''' </summary>
        Private Function sectionEnd(ByVal lines As List(Of String), ByVal start As Integer) As Integer
            For i As Integer = start + 1 To lines.Count - 1
                If isSectionLine(lines(i)) Then Return i
            Next
            Return lines.Count
        End Function

        Private Function findKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
            Dim start As Integer = findSection(lines, section)
            If start < 0 Then Return -1
            For j As Integer = start + 1 To sectionEnd(lines, start) - 1
                If isKeyLine(lines(j)) AndAlso String.Equals(lines(j).Substring(0, lines(j).IndexOf("=")).Trim, key, StringComparison.OrdinalIgnoreCase) Then Return j
            Next
            Return -1
        End Function
    End Class
End Namespace
