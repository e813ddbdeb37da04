' Stand-in for the outside scconvert.exe converter, which can't be had here. ValbeRix runs it as
' scconvert.exe <input> "<output>" and opens <output> when it prints " converted from ".
' An input holding a JSON object is copied unchanged; an .ini input is converted to JSON.
Module Program

    Function Main(args As String()) As Integer
        Try
            If args.Length <> 2 Then Throw New Exception("usage: scconvert.exe <input> <output>")
            Dim text As String = File.ReadAllText(args(0))
            Dim json As String
            If text.TrimStart().StartsWith("{") Then
                ' Parsing is the check: malformed JSON throws.
                Call New JavaScriptSerializer().DeserializeObject(text)
                json = text
            ElseIf Path.GetExtension(args(0)).Equals(".ini", StringComparison.OrdinalIgnoreCase) Then
                json = New JavaScriptSerializer().Serialize(ParseIni(text))
            Else
                Throw New Exception("unsupported format: " & args(0))
            End If
            File.WriteAllText(args(1), json)
            Console.WriteLine("{0} converted from {1}", args(1), args(0))
            Return 0
        Catch ex As Exception
            Console.WriteLine("scconvert: " & ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' key = value lines; a [section] line starts a nested object, and a dotted section name nests
    ''' deeper. Blank lines and lines starting with ; are skipped.
    ''' </summary>
    Function ParseIni(text As String) As Dictionary(Of String, Object)
        Dim root As New Dictionary(Of String, Object)
        Dim section As Dictionary(Of String, Object) = root
        For Each rawLine As String In text.Split(ControlChars.Lf)
            Dim line As String = rawLine.Trim()
            If line.Length = 0 OrElse line.StartsWith(";") Then Continue For
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                section = root
                For Each name As String In line.Substring(1, line.Length - 2).Split("."c)
                    name = name.Trim()
                    If Not section.ContainsKey(name) Then section(name) = New Dictionary(Of String, Object)
                    section = CType(section(name), Dictionary(Of String, Object))
                Next
            Else
                Dim equals As Integer = line.IndexOf("="c)
                If equals < 1 Then Throw New Exception("malformed line: " & line)
                section(line.Substring(0, equals).Trim()) = ParseValue(line.Substring(equals + 1).Trim())
            End If
        Next
        Return root
    End Function

    Function ParseValue(value As String) As Object
        Dim number As Long
        If value = "true" OrElse value = "false" Then Return value = "true"
        If Long.TryParse(value, number) Then Return number
        If value.StartsWith("[") AndAlso value.EndsWith("]") Then
            Return value.Substring(1, value.Length - 2).Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(item) item.Trim()).ToArray()
        End If
        Return value
    End Function

End Module
