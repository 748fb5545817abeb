''' <summary>
''' Holds the 1-based number and the contents-file path of a topic, each set once by the
''' constructor.
''' </summary>
Public Class ProcessFileEventArgs
    Inherits EventArgs

    Public FileNumberProcessed As Integer
    Public FileNameProcessed As String

    Public Sub New(ByVal fileNumber As Integer, ByVal fileName As String)
        Me.FileNumberProcessed = fileNumber
        Me.FileNameProcessed = fileName
    End Sub

End Class
