' Stand-in for the Windows command shell, cmd.exe, doing what exe_frm sends it on its standard
' input: the drive line (nothing to do here), cd "...", a .bat file run line by line, echo, copy
' "a"+"b" "dest" /y, a converter .exe run with its arguments, and exit. "\" in a path is read
' as "/".
Module cmd
    Public Function Main() As Integer
        Console.OutputEncoding = New UTF8Encoding(False)
        Dim line As String = Console.ReadLine()
        Do Until line Is Nothing OrElse Run(line, False)
            line = Console.ReadLine()
        Loop
        Return 0
    End Function

    ''' <summary>Runs one command line; True when it is exit.</summary>
    Private Function Run(ByVal line As String, ByVal in_bat As Boolean) As Boolean
        line = line.Trim()
        ' In a .bat file "%%" stands for "%".
        If in_bat Then line = line.Replace("%%", "%")
        If line = "" Then Return False
        Dim words As List(Of String) = Split(line)
        Dim command As String = words(0).ToLower()
        If command = "exit" Then
            Return True
        ElseIf command = "echo" Then
            ' "^" makes the character after it plain.
            Console.WriteLine(Text.RegularExpressions.Regex.Replace(line.Substring(4).TrimStart(), "\^(.)", "$1"))
        ElseIf command = "cd" Then
            Directory.SetCurrentDirectory(Local(words(1)))
        ElseIf command = "copy" Then
            Copy(line)
        ElseIf command.EndsWith(".bat") Then
            For Each bat_line As String In File.ReadAllLines(Local(words(0)), Encoding.Default)
                If Run(bat_line, True) Then Return True
            Next
        ElseIf command.EndsWith(".exe") Then
            Start(Local(words(0)), line.Substring(line.IndexOf(words(0)) + words(0).Length).TrimStart(""""c))
        ElseIf Not (words.Count = 1 AndAlso line.Length = 2) Then
            Console.Error.WriteLine("'" & words(0) & "' is not recognized as an internal or external command")
        End If
        Return False
    End Function

    ''' <summary>The words of a line, a quoted one as one word without its quotes.</summary>
    Private Function Split(ByVal line As String) As List(Of String)
        Dim words As New List(Of String)
        For Each word As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(line, """([^""]*)""|(\S+)")
            words.Add(word.Groups(1).Value & word.Groups(2).Value)
        Next
        Return words
    End Function

    Private Function Local(ByVal path As String) As String
        Return path.Replace("\", "/")
    End Function

    ''' <summary>copy "a"+"b" "dest" /y: the quoted sources joined, in their order, into the last.</summary>
    Private Sub Copy(ByVal line As String)
        Dim names As New List(Of String)
        For Each name As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(line, """([^""]*)""")
            names.Add(Local(name.Groups(1).Value))
        Next
        Using target As New FileStream(names(names.Count - 1), FileMode.Create)
            For i As Integer = 0 To names.Count - 2
                Dim data() As Byte = File.ReadAllBytes(names(i))
                target.Write(data, 0, data.Length)
            Next
        End Using
        Console.WriteLine("        1 file(s) copied.")
    End Sub

    ''' <summary>Runs a program and waits for it, passing on what it writes.</summary>
    Private Sub Start(ByVal program As String, ByVal arguments As String)
        Dim info As New ProcessStartInfo(Path.GetFullPath(program), arguments)
        info.UseShellExecute = False
        Using converter As Process = Process.Start(info)
            converter.WaitForExit()
        End Using
    End Sub
End Module
