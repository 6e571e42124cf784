Public Class classFormTemplate
    ' The template's fields, keyed by field number (1..Count).
    Public lstFormFields As New Dictionary(Of Integer, classFormFields)
End Class
