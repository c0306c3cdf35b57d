''' <summary>
''' Reads and writes keys of an INI file such as Send.ini: "[section]" lines, then "key=value" lines.
''' </summary>
Module IniFile

    ''' <summary>
    ''' Returns the value of key in section, or def when the file, the section or the key is missing.
    ''' </summary>
    Public Function GetINI(ByVal section As String, ByVal key As String, ByVal def As String, ByVal path As String) As String
        If Not IO.File.Exists(path) Then Return def
        Dim current As String = ""
        For Each line As String In IO.File.ReadAllLines(path)
            If line.Trim().StartsWith("[") Then
                current = line.Trim().Trim("["c, "]"c)
            ElseIf current = section AndAlso line.Contains("=") AndAlso line.Split("="c)(0).Trim() = key Then
                Return line.Substring(line.IndexOf("=") + 1).Trim()
            End If
        Next
        Return def
    End Function

    ''' <summary>
    ''' Sets key in section to value: an existing key is replaced, a new one goes at the end of its
    ''' section, and a new section at the end of the file.
    ''' </summary>
    Public Sub WriteINI(ByVal section As String, ByVal key As String, ByVal value As String, ByVal path As String)
        Dim lines As New List(Of String)
        If IO.File.Exists(path) Then lines.AddRange(IO.File.ReadAllLines(path))
        Dim current As String = "", at As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            If lines(i).Trim().StartsWith("[") Then
                current = lines(i).Trim().Trim("["c, "]"c)
                If current = section Then at = i + 1
            ElseIf current = section AndAlso lines(i).Contains("=") AndAlso lines(i).Split("="c)(0).Trim() = key Then
                lines.RemoveAt(i)
                at = i
                Exit For
            ElseIf current = section AndAlso lines(i).Trim() <> "" Then
                at = i + 1
            End If
        Next
        If at < 0 Then
            lines.Add("[" & section & "]")
            at = lines.Count
        End If
        lines.Insert(at, key & "=" & value)
        IO.File.WriteAllLines(path, lines)
    End Sub

End Module
