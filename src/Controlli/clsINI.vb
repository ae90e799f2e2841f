Imports System.IO

Namespace Global.Controlli

    ''' <summary>
    ''' Reads and writes "key=value" lines under "[section]" headers. Section and key names match
    ''' without regard to case.
    ''' </summary>
    Public Module clsINI

        ''' <summary>
        ''' The value of key in section, or def where the file, the section or the key is missing.
        ''' </summary>
        Public Function INI_LEGGI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal def As String) As String
            If Not IO.File.Exists(file) Then Return def
            Dim inSection As Boolean = False
            For Each line As String In IO.File.ReadAllLines(file)
                Dim t As String = line.Trim()
                If t.StartsWith("[") Then
                    inSection = String.Equals(t.Trim("["c, "]"c), section, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso ERigaDi(t, key) Then
                    Return t.Substring(t.IndexOf("=") + 1).Trim()
                End If
            Next
            Return def
        End Function

        ''' <summary>
        ''' Replaces the key's line, or adds it at the end of its section (the section at the end of
        ''' the file when missing). The folder and the file are created as needed.
        ''' </summary>
        Public Sub INI_SCRIVI(ByVal file As String, ByVal section As String, ByVal key As String, ByVal value As String)
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(file)))
            Dim lines As New List(Of String)
            If IO.File.Exists(file) Then lines.AddRange(IO.File.ReadAllLines(file))
            Dim riga As String = key & "=" & value
            Dim inSection As Boolean = False
            Dim fine As Integer = -1
            For i As Integer = 0 To lines.Count - 1
                Dim t As String = lines(i).Trim()
                If t.StartsWith("[") Then
                    If inSection Then Exit For
                    inSection = String.Equals(t.Trim("["c, "]"c), section, StringComparison.OrdinalIgnoreCase)
                    If inSection Then fine = i + 1
                ElseIf inSection Then
                    If ERigaDi(t, key) Then
                        lines(i) = riga
                        IO.File.WriteAllLines(file, lines)
                        Exit Sub
                    End If
                    If t <> "" Then fine = i + 1
                End If
            Next
            If fine = -1 Then
                lines.Add("[" & section & "]")
                lines.Add(riga)
            Else
                lines.Insert(fine, riga)
            End If
            IO.File.WriteAllLines(file, lines)
        End Sub

        ''' <summary>
        ''' True when the trimmed line t sets key.
        ''' </summary>
        Private Function ERigaDi(ByVal t As String, ByVal key As String) As Boolean
            Return t.Contains("=") AndAlso String.Equals(t.Substring(0, t.IndexOf("=")).Trim(), key, StringComparison.OrdinalIgnoreCase)
        End Function

    End Module

End Namespace
