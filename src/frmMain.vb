''' <summary>
''' On load, the form scans the folder of the running executable and builds an XML resources
''' document with one string entry for each .htm, .html, .css or .js file found there. Each file's
''' text goes through convert for escaping, and the finished document is shown in txtHTML.
''' </summary>
Public Class frmMain
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim f As New IO.FileInfo(Application.ExecutablePath)
        Dim s As New Text.StringBuilder
        s.AppendLine("<?xml version=""1.0"" encoding=""utf-8""?>")
        s.AppendLine("<resources>")
        s.AppendLine()
        For Each file In f.Directory.GetFiles
            Select Case file.Extension.ToLower
                Case ".htm", ".html", ".css", ".js"
                    ' Every dot in the file name becomes an underscore, so "main.min.js" is named
                    ' "main_min_js".
                    s.AppendLine("    <string name=""" & file.Name.Replace(".", "_") & """ formatted=""false"">")
                    s.AppendLine("         " & convert(My.Computer.FileSystem.ReadAllText(file.FullName)))
                    s.AppendLine("    </string>")
                    s.AppendLine()
            End Select
        Next
        s.Append("</resources>")
        txtHTML.Text = s.ToString
    End Sub
    Function convert(ByVal html As String) As String
        Dim sb As New Text.StringBuilder
        For i As Integer = 0 To html.Length - 1
            Select Case html(i)
                ' Tabs become single spaces, which the later collapse then merges with any
                ' neighbouring spaces.
                Case vbTab
                    sb.Append(" ")
                Case vbLf
                    sb.Append("\n")
                ' Carriage returns are dropped, so a CRLF line end becomes just "\n".
                Case vbCr
                Case "<"
                    sb.Append("&lt;")
                Case ">"
                    sb.Append("&gt;")
                Case "&"
                    sb.Append("&amp;")
                ' Quotes, apostrophes, at signs and backslashes each get a backslash prefix.
                Case """"
                    sb.Append("\""")
                Case "'"
                    sb.Append("\'")
                Case "@"
                    sb.Append("\@")
                Case "\"
                    sb.Append("\\")
                Case Else
                    sb.Append(html(i))
            End Select
        Next
        Dim ts As String = sb.ToString
        ' Pairs are joined repeatedly, so any run of spaces leaves one: "a    b" becomes "a b".
        While ts.Contains("  ")
            ts = ts.Replace("  ", " ")
        End While
        Return ts
    End Function

End Class
