Public Class classFormFields
    Public Property FieldID As Integer
    Public Property PageNumber As Integer
    ' In inches on the page.
    Public Property FieldLocation As RectangleF

    Public Property DBField As Integer
    Public Property FieldName As String = ""
    ' FieldType and CustomFieldType are Objects: a combo box with nothing selected writes DBNull
    ' through its binding.
    Public Property FieldType As Object
    Public Property FieldDefaultValue As String = ""
    Public Property CustomFieldType As Object
    Public Property FieldFillable As Boolean
    Public Property FieldRequired As Boolean
    Public Property FieldQuestion As String = ""
    Public Property FieldOption As String = ""
    Public Property FieldQuestionOrder As Integer
    Public Property TabSection As Integer

    ' A field being drawn on the given page.
    Public Sub New(pageNumber As Integer)
        Me.PageNumber = pageNumber
    End Sub

    ' A stored row of Eforms_TemplateFields.
    Public Sub New(row As DataRow)
        FieldID = row("Field ID")
        PageNumber = Column(row, "Page Number", 0)
        FieldLocation = New RectangleF(Column(row, "pos_X", 0), Column(row, "pos_Y", 0), Column(row, "width", 0), Column(row, "height", 0))
        DBField = Column(row, "DB Link", 0)
        FieldName = Column(row, "Field Name", "")
        FieldType = Column(row, "Field Type ID", Nothing)
        FieldDefaultValue = Column(row, "Field Default Value", "")
        CustomFieldType = Column(row, "Custom Field Type ID", Nothing)
        FieldFillable = Column(row, "isFillable", False)
        FieldRequired = Column(row, "isRequired", False)
        FieldQuestion = Column(row, "Question Text", "")
        FieldOption = Column(row, "Option Text", "")
        FieldQuestionOrder = Column(row, "Field Question Order", 0)
        TabSection = Column(row, "Tab Number", 0)
    End Sub

    ' A NULL column loads as the property's empty value.
    Private Shared Function Column(row As DataRow, name As String, empty As Object) As Object
        Return If(row.IsNull(name), empty, row(name))
    End Function
End Class
