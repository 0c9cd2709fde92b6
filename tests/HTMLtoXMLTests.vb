Imports System.IO
Imports Xunit

Public Class HTMLtoXMLTests
    <Fact>
    Public Sub StartOpensTheWindow()
        ' Launches the built program under mono, quoting the path so a folder name containing
        ' spaces stays one argument.
        Dim program = Process.Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HTMLtoXML.exe") & """")
        Try
            ' With --sync, xdotool blocks until a window titled exactly "HTML to XML" exists, then
            ' prints its window id.
            Dim search As New ProcessStartInfo("xdotool", "search --sync --name ""^HTML to XML$""")
            search.UseShellExecute = False
            search.RedirectStandardOutput = True
            Dim found = Process.Start(search)
            ' Waits up to 60 seconds, then kills the search so ReadToEnd returns; empty output
            ' then fails the next assertion.
            If Not found.WaitForExit(60000) Then found.Kill()
            Assert.NotEqual("", found.StandardOutput.ReadToEnd.Trim)
            ' A still-running program shows the window did not appear only briefly before the
            ' process exited.
            Assert.False(program.HasExited)
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub LoadConvertsTheWebFilesBesideTheProgram()
        Dim folder = Path.GetDirectoryName(Application.ExecutablePath)
        Dim files = {"index.html", "style.CSS", "notes.txt"}
        ' The upper-case ".CSS" checks that extension matching ignores case, while the .txt file
        ' checks that other types are left out.
        File.WriteAllText(Path.Combine(folder, files(0)), "<p>Hi</p>")
        File.WriteAllText(Path.Combine(folder, files(1)), "a {}")
        File.WriteAllText(Path.Combine(folder, files(2)), "skip")
        Try
            Using form As New frmMain
                form.Show()
                Dim xml = form.Controls("txtHTML").Text
                Assert.StartsWith("<?xml version=""1.0"" encoding=""utf-8""?>" & Environment.NewLine & "<resources>", xml)
                ' The resource name is the file name with its dot turned into an underscore; the
                ' escaped content follows on a new line after nine spaces.
                Assert.Contains("<string name=""index_html"" formatted=""false"">" & Environment.NewLine & "         &lt;p&gt;Hi&lt;/p&gt;", xml)
                Assert.Contains("<string name=""style_CSS"" formatted=""false"">" & Environment.NewLine & "         a {}", xml)
                Assert.DoesNotContain("notes", xml)
                Assert.EndsWith("</resources>", xml)
            End Using
        Finally
            ' Deletes the files so they cannot leak into later runs.
            For Each name In files
                File.Delete(Path.Combine(folder, name))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub ConvertEscapesForAndroidStrings()
        Using form As New frmMain
            Assert.Equal("a b", form.convert("a" & vbTab & "b"))
            ' CRLF and a lone LF each become the two characters \n.
            Assert.Equal("a\nb\n", form.convert("a" & vbCrLf & "b" & vbLf))
            Assert.Equal("&lt;a&gt; &amp;", form.convert("<a> &"))
            Assert.Equal("\""\'\@\\", form.convert("""'@\"))
            ' Runs of three or four spaces both collapse to a single space.
            Assert.Equal("a b", form.convert("a   b"))
            Assert.Equal("a b", form.convert("a    b"))
        End Using
    End Sub
End Class
