Public Class classDBField
    Public Property ID As Integer
    Public Property DisplayName As String = ""

    ' The blank entry: no database column.
    Public Sub New()
    End Sub

    Public Sub New(row As DataRow)
        ID = row("ID")
        DisplayName = row("Display Name")
    End Sub
End Class
