' Stand-in for Microsoft Word, a host program that is not rebuilt here: only the members that
' CHM2Word_Objects calls by late binding. CreateObject("Word.Application") finds it by its ProgId
' when Word.dll lies beside the running program. InsertFile adds the file's text, without its
' HTML tags, to the document; SaveAs writes what was added to the file as plain text.
<ProgId("Word.Application")>
Public Class Application

    Public ReadOnly Property Documents As New Documents

    Public ReadOnly Property Selection As Selection
        Get
            Return New Selection(Documents.ActiveDocument)
        End Get
    End Property

    Public Sub Quit()
    End Sub

End Class

Public Class Documents

    Public ActiveDocument As Document

    Public Function Add() As Document
        ActiveDocument = New Document
        Return ActiveDocument
    End Function

End Class

Public Class Document

    Friend ReadOnly Text As New System.Text.StringBuilder

    Public Sub SaveAs(ByVal fileName As String)
        File.WriteAllText(fileName, Text.ToString())
    End Sub

    Public Sub Close()
    End Sub

End Class

Public Class Selection

    Private ReadOnly document As Document

    Public Sub New(ByVal document As Document)
        Me.document = document
    End Sub

    Public Sub InsertFile(ByVal fileName As String)
        document.Text.AppendLine(Regex.Replace(File.ReadAllText(fileName), "<[^>]*>", "").Trim())
    End Sub

End Class
