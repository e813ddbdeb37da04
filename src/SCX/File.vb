' Represents a JSON document as a class whose lowercase property names are the JSON keys, read and
' written with JavaScriptSerializer. Open reads a file and Create deserializes its text.
' ConvertToSCX first runs an external scconvert.exe from the application folder to write that JSON
' into a temporary file. ToJson serializes through a converter that drops null properties,
' MakePrettyJson re-indents the single-line result with tabs, and Save writes it out.
Imports System.IO
Imports System.Web.Script.Serialization

Namespace SCX
Public Class File

    Public Property name As String
    Public Property display_name As String
    Public Property domain_suffix As String
    Public Property type As String

    ''' <summary>
    ''' These initial values remain whenever the JSON omits a key, since deserialization fills a
    ''' freshly constructed instance.
    ''' </summary>
    Public Property managed As Boolean = False
    Public Property version As Integer = 1

    Public Property gateway As String
    Public Property vip As String = "0.0.0.0"

    Public Property monitor_hostname As String
    Public Property auto_connect As New AutoConnect
    Public Property run_logon_script As Boolean = False

    ''' <summary>
    ''' proposals and history default to Nothing, so ToJson leaves them out unless they are set.
    ''' </summary>
    Public Property proposals As String() = Nothing
    Public Property dpd_delay As Integer = 60
    Public Property rekey_time As Integer = 3600

    Public Property start_action As String = "none"
    Public Property local_auth As New Auth()
    Public Property remote_auth As New Auth()
    Public Property child As New Child(New String() {})
    Public Property history As History = Nothing
    Public Property favicon As String

    ''' <summary>
    ''' All of standard output is read before WaitForExit, because waiting first could block once
    ''' the child fills the pipe buffer. Standard error is not captured.
    ''' </summary>
    Private Shared Function RunProcess(command As String, args As String) As String
        Dim proc As New Process()
        Dim procStart As New ProcessStartInfo(command, args)
        procStart.UseShellExecute = False
        procStart.RedirectStandardOutput = True
        procStart.WindowStyle = ProcessWindowStyle.Hidden
        procStart.CreateNoWindow = True
        proc.StartInfo = procStart
        proc.Start()
        Dim result As String
        Using reader As StreamReader = proc.StandardOutput
            result = reader.ReadToEnd
        End Using
        proc.WaitForExit()
        proc.Dispose()
        Return result
    End Function

    Public Shared Function ConvertToSCX(Filename As String) As File
        Dim OutputFile = Path.GetTempFileName()
        ' The input path is quoted only when it contains a space, while the output temp path is
        ' always quoted.
        If Filename.Contains(" ") = True Then Filename = """" & Filename & """"
        Dim args As String = String.Format("{0} {1}", Filename, String.Format("""{0}""", OutputFile))
        ' scconvert.exe is looked up in the application's startup folder.
        Dim result As String = RunProcess(Path.Combine(Application.StartupPath, "scconvert.exe"), args)
        Try
            ' Success is judged only by the phrase " converted from " in standard output; the exit
            ' code is not read.
            If result.Contains(" converted from ") = True Then
                'Converted ok
                Return Open(OutputFile)

            Else
                'something failed
                MsgBox(String.Format("Cannot convert {1}{0}Output: {2}{0}Error: {3}{0}Arguments: {4}", vbCrLf, Filename, OutputFile, result, args), vbExclamation)
                ' On failure the user sees a message box with the temp path, the converter's
                ' output and the arguments, and the caller gets Nothing.
                Return Nothing
            End If
        Finally
            ' The temporary file is deleted on both paths; on success Open has already read it
            ' fully by this point.
            System.IO.File.Delete(OutputFile)
        End Try

    End Function

    Public Shared Function Create(json As String) As File
        Try
            Dim Js As New JavaScriptSerializer()
            ' Uses a plain serializer without the null-dropping converter, so that converter's
            ' unimplemented Deserialize is never reached. Any parse or mapping failure becomes one
            ' generic message.
            Return Js.Deserialize(json, GetType(File))
        Catch ex As Exception
            Throw New Exception("File format is unrecognized")
        End Try
    End Function

    Public Shared Function Open(Filename As String) As File
        Try
            Return Create(System.IO.File.ReadAllText(Filename))
        Catch ex As Exception
            ' Rethrows with only the message, so the original exception type and stack trace are
            ' lost.
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Write and serialization failures come back as False rather than as an exception, and a
    ''' failed serialization writes nothing.
    ''' </summary>
    Public Function Save(Filename As String) As Boolean
        Try
            System.IO.File.WriteAllText(Filename, ToJson)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    Public Function ToJson() As String

        Dim Js As New JavaScriptSerializer()
        ' The converter claims every type in its own assembly, so nested objects whose types are
        ' defined there also lose their null properties.
        Js.RegisterConverters(New JavaScriptConverter() {New NullPropertiesConverter()})


        ' A serialization failure reaches the caller; Save then returns False and writes nothing.
        Return MakePrettyJson(Js.Serialize(Me))

    End Function
    Private Class NullPropertiesConverter
        Inherits JavaScriptConverter
        Public Overrides Function Deserialize(dictionary As IDictionary(Of String, Object), type As Type, serializer As JavaScriptSerializer) As Object
            Throw New NotImplementedException()
        End Function

        Public Overrides Function Serialize(obj As Object, serializer As JavaScriptSerializer) As IDictionary(Of String, Object)
            Dim result As New Dictionary(Of String, Object)()
            For Each propertyInfo As System.Reflection.PropertyInfo In obj.GetType().GetProperties()
                ' The converter has to check ScriptIgnore itself, because its dictionary is what
                ' gets written for the object.
                Dim hasIgnoreAttribute As Boolean = propertyInfo.IsDefined(GetType(ScriptIgnoreAttribute), True)
                ' Passing Nothing as the index reads the property as non-indexed.
                Dim value As Object = propertyInfo.GetValue(obj, System.Reflection.BindingFlags.Public, Nothing, Nothing, Nothing)
                ' Only add non-null property values.
                If value IsNot Nothing AndAlso Not hasIgnoreAttribute Then
                    ' False, 0 and empty strings are kept; only Nothing is dropped.
                    result.Add(propertyInfo.Name, value)
                End If
            Next
            Return result
        End Function

        Public Overrides ReadOnly Property SupportedTypes() As IEnumerable(Of Type)
            Get
                ' Returns every type in the converter's own assembly.
                Return [GetType]().Assembly.GetTypes
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Re-indents compact JSON while tracking whether the scan is inside a string, so commas,
    ''' brackets and colons inside values are copied untouched.
    ''' </summary>
    Private Shared Function MakePrettyJson(jsonstring As String) As String
        Dim indentstring As Char = ControlChars.Tab
        Dim escaped As Boolean = False
        Dim inString As Boolean = False
        Dim indent As Integer = 0

        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In jsonstring
            If escaped Then
                escaped = False
                sb.Append(c)
                Continue For
            End If
            ' A backslash marks the next character as literal, so an escaped quote does not end
            ' the string.
            If c = "\"c Then
                escaped = True
                sb.Append(c)
                Continue For
            End If

            If c = """"c Then
                inString = Not inString
                sb.Append(c)
                Continue For
            End If
            If inString Then
                sb.Append(c)
                Continue For
            End If
            Select Case c
                Case ","c
                    sb.Append(c)
                    sb.Append(vbCrLf)
                    sb.Append(indentstring, indent)
                ' e.g. {"a":[1]} becomes five lines: "{", then "a": and [ one tab in, 1 two tabs
                ' in, ] one tab in, and "}".
                Case "["c, "{"c
                    sb.Append(c)
                    sb.Append(vbCrLf)
                    indent += 1
                    sb.Append(indentstring, indent)
                Case "]"c, "}"c
                    ' The newline and dedent come before the closing bracket, so it lines up with
                    ' its opening line; an empty {} leaves a middle line holding only a tab.
                    sb.Append(vbCrLf)
                    indent -= 1
                    sb.Append(indentstring, indent)
                    sb.Append(c)
                Case ":"c
                    sb.Append(c)
                    ' A tab follows each colon that lies outside strings.
                    sb.Append(vbTab)
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function

End Class
End Namespace
