Public Class classFieldTypes
    Public Property ID As Integer
    Public Property DisplayTypeName As String

    Public Sub New(row As DataRow)
        ID = row("ID")
        DisplayTypeName = row("Display Type")
    End Sub
End Class
