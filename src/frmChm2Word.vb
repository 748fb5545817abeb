''' <summary>
''' Converts a help file, or every .chm file directly inside a folder, into a .doc file beside each
''' source, taking the path from a text box that the open dialog can fill. The single exporter field
''' does each conversion, and its progress event rewrites the message label while the convert loop
''' runs.
''' </summary>
Public Class frmChm2Word

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnConvert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConvert.Click
        Try
            Me.lblMessage.Visible = True
            Dim inputFileName As String = Me.txtCHM.Text
            Dim isFile As Boolean = True

            ' A path that is neither an existing file nor an existing folder ends here; a folder
            ' path sets isFile to False.
            If Not System.IO.File.Exists(inputFileName) Then
                isFile = False
                If Not System.IO.Directory.Exists(inputFileName) Then
                    MessageBox.Show(Me, "Please enter a file", "File not found", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.txtCHM.Focus()
                    Return
                End If
            End If

            Dim files As List(Of String) = New List(Of String)()
            If isFile Then

                files.Add(inputFileName)
            Else
                For Each CHMFile As String In System.IO.Directory.GetFiles(inputFileName, "*.chm")
                    files.Add(CHMFile)
                Next
            End If

            For Each CHMFile As String In files
                ' For C:\help\guide.chm this yields C:\help\guide.doc.
                Dim outputFileName As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(CHMFile), System.IO.Path.GetFileNameWithoutExtension(CHMFile) & ".doc")

                Me.exporter.DecompileAndExport(CHMFile, outputFileName)
            Next
        Catch exp As Exception
            ' Any failure stops the remaining files; the Finally block still hides the label, also
            ' after the early Return.
            MessageBox.Show(Me, exp.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.lblMessage.Visible = False
        End Try
    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        If Me.oflCHM.ShowDialog() = DialogResult.OK Then
            Me.txtCHM.Text = Me.oflCHM.FileName
        End If
    End Sub

    Private WithEvents exporter As New CHM2Word_Objects.clsDecompileAndExport


    Private Sub exporter_ProcessFileIntoWord(ByVal sender As Object, ByVal e As CHM2Word_Objects.ProcessFileEventArgs) Handles exporter.ProcessFileIntoWord
        Me.lblMessage.Text = e.FileNumberProcessed & " : " & e.FileNameProcessed
        ' Refresh repaints the label at once so progress shows while the convert handler is still
        ' busy.
        Me.lblMessage.Refresh()
    End Sub

End Class
