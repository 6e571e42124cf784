Public Class classCustomFields
    Public Property ID As Integer
    Public Property Name As String

    Public Sub New(row As DataRow)
        ID = row("ID")
        Name = row("Display Name")
    End Sub
End Class
