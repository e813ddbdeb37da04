''' <summary>
''' SCX.File, the profile that the form opens and saves.
''' </summary>
<TestFixture>
Public Class ProfileTests

    ''' <summary>
    ''' Text that is not a JSON profile, such as this ini-style line, is refused with the format
    ''' message; opening a path that does not exist throws.
    ''' </summary>
    <Test>
    Public Sub CreateAndOpenRefuseWhatIsNotAProfile()
        Assert.AreEqual("File format is unrecognized", Assert.Throws(Of Exception)(Sub() SCX.File.Create("name = a")).Message)
        Assert.Throws(Of Exception)(Sub() SCX.File.Open(Path.Combine(Path.GetTempPath(), "no such profile.scx")))
    End Sub

    <Test>
    Public Sub ToJsonLeavesOutNothingAndIndentsWithTabs()
        ' Tab indents, with name first and managed next; nested objects such as auto_connect go
        ' one tab deeper, while the unset display_name and psk are not written.
        Dim json As String = New SCX.File With {.name = "a"}.ToJson()
        StringAssert.StartsWith("{" & vbCrLf & vbTab & """name"":" & vbTab & """a""," & vbCrLf & vbTab & """managed"":", json)
        StringAssert.Contains("""auto_connect"":" & vbTab & "{" & vbCrLf & vbTab & vbTab & """required"":", json)
        StringAssert.DoesNotContain("display_name", json)
        StringAssert.DoesNotContain("""psk""", json)
    End Sub

    <Test>
    Public Sub SaveThenOpenGivesBackTheProfile()
        Dim saved As SCX.File = SCX.File.Create(Profile)
        Dim fileName As String = Path.GetTempFileName()
        ' Opening the saved file must reproduce the same JSON, secret included.
        Assert.IsTrue(saved.Save(fileName))
        Dim opened As SCX.File = SCX.File.Open(fileName)
        Assert.AreEqual("s", opened.local_auth.psk.secret)
        Assert.AreEqual(saved.ToJson(), opened.ToJson())
        ' A path below a file cannot be created, so Save returns False.
        Assert.IsFalse(saved.Save(Path.Combine(fileName, "x.scx")))
        ' Past the serializer's MaxJsonLength nothing is written.
        saved.favicon = New String("A"c, 3000000)
        Assert.IsFalse(saved.Save(fileName))
        ' The file still holds the earlier save.
        Assert.AreEqual(opened.ToJson(), File.ReadAllText(fileName))
    End Sub
End Class
