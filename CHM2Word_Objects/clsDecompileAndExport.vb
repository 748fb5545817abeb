Public Class clsDecompileAndExport

    Public Event ProcessFileIntoWord(ByVal sender As Object, ByVal e As ProcessFileEventArgs)

    ' Decompiles the CHM with hh.exe into a new temp folder, then inserts each topic of its contents
    ' file (*.hhc), in that file's order and each page once, into a new Word document.
    Public Sub DecompileAndExport(ByVal CHMFile As String, ByVal outputFileName As String)
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Try
            ' WaitForExit blocks until hh.exe ends, so the folder is complete before it is
            ' searched.
            Process.Start("hh.exe", "-decompile """ & folder & """ """ & CHMFile & """").WaitForExit()
            Dim contentsFiles As String() = Directory.GetFiles(folder, "*.hhc")
            If contentsFiles.Length = 0 Then
                Throw New Exception("Could not decompile " & CHMFile & ": no contents file (*.hhc) came out of it")
            End If

            Dim topics As New List(Of String)
            ' The capture stops at '#' or a quote, so "a.htm#s" and "a.htm" both give "a.htm".
            For Each m As Match In Regex.Matches(File.ReadAllText(contentsFiles(0)), "<param\s+name\s*=\s*""Local""\s+value\s*=\s*""([^""#]*)", RegexOptions.IgnoreCase)
                If Not topics.Contains(m.Groups(1).Value) Then topics.Add(m.Groups(1).Value)
            Next

            Dim word As Object = CreateObject("Word.Application")
            Dim document As Object = word.Documents.Add()
            For i As Integer = 0 To topics.Count - 1
                ' The index passed is 1-based, so the first topic reports 1.
                RaiseEvent ProcessFileIntoWord(Me, New ProcessFileEventArgs(i + 1, topics(i)))
                word.Selection.InsertFile(Path.Combine(folder, topics(i)))
            Next
            document.SaveAs(outputFileName)
            document.Close()
            word.Quit()
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
