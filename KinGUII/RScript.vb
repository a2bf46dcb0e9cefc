''' <summary>
''' One generated R script: its file name without extension and its lines.
''' </summary>
Public Class RScript

    Public Sub New(ByVal FileName As String)
        Me.FileName = FileName
    End Sub

    Public Property FileName As String

    Public Property RScript As New List(Of String)

End Class
