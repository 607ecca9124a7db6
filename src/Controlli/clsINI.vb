Namespace Global.Controlli

    ''' <summary>
    ''' Reads and writes one key of an INI file ([section] and key=value lines). Section and key
    ''' names compare without regard to case, as the Windows profile functions do.
    ''' </summary>
    Public Class clsINI

        ''' <summary>
        ''' The value of key in section, or def when the file, the section or the key is missing.
        ''' </summary>
        Public Shared Function INI_LEGGI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal def As String) As String
            If Not IO.File.Exists(file) Then Return def
            Dim inSection As Boolean = False
            For Each line As String In IO.File.ReadAllLines(file)
                If SectionOf(line) IsNot Nothing Then
                    inSection = String.Equals(SectionOf(line), section, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso String.Equals(KeyOf(line), key, StringComparison.OrdinalIgnoreCase) Then
                    Return line.Substring(line.IndexOf("=") + 1).Trim()
                End If
            Next
            Return def
        End Function

        ''' <summary>
        ''' Sets key in section to value, adding the key, the section, the file and its folder when
        ''' they are missing. Every other line stays as it was.
        ''' </summary>
        Public Shared Sub INI_SCRIVI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal value As String)
            Dim lines As New List(Of String)
            If IO.File.Exists(file) Then lines.AddRange(IO.File.ReadAllLines(file))
            Dim sectionAt As Integer = -1
            Dim insertAt As Integer = lines.Count
            For i As Integer = 0 To lines.Count - 1
                If SectionOf(lines(i)) IsNot Nothing Then
                    If sectionAt >= 0 Then
                        insertAt = i
                        Exit For
                    End If
                    If String.Equals(SectionOf(lines(i)), section, StringComparison.OrdinalIgnoreCase) Then sectionAt = i
                ElseIf sectionAt >= 0 AndAlso String.Equals(KeyOf(lines(i)), key, StringComparison.OrdinalIgnoreCase) Then
                    insertAt = i
                    lines.RemoveAt(i)
                    Exit For
                End If
            Next
            If sectionAt < 0 Then lines.Add("[" & section & "]")
            lines.Insert(If(sectionAt < 0, lines.Count, insertAt), key & "=" & value)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(file)))
            IO.File.WriteAllLines(file, lines.ToArray())
        End Sub

        ' The name of a "[section]" line, or Nothing for any other line.
        Private Shared Function SectionOf(ByVal line As String) As String
            line = line.Trim()
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then Return line.Substring(1, line.Length - 2).Trim()
            Return Nothing
        End Function

        ' The key of a "key=value" line, or Nothing for any other line.
        Private Shared Function KeyOf(ByVal line As String) As String
            If line.IndexOf("=") < 0 Then Return Nothing
            Return line.Substring(0, line.IndexOf("=")).Trim()
        End Function

    End Class

End Namespace
