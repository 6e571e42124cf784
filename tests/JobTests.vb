Imports TELSAREX.NetworkConnections
Imports TELSAREX.Profiles_Policies

' One test for each job of the window, through the form as the start opens it.
Public Class JobTests
    Public Sub New()
        Reset()
    End Sub

    <Fact>
    Public Sub NewTemplateFillsTheDropDowns()
        Using frm = OpenForm()
            Assert.Equal({"", "Member Name", "Member Email"}, frm.cmbDBColumns.Items.Cast(Of classDBField).Select(Function(c) c.DisplayName).ToArray())
            Assert.Equal({"Checkbox", "Radio", "Text"}, frm.cmbFieldType.Items.Cast(Of classFieldTypes).Select(Function(t) t.DisplayTypeName).ToArray())
            Assert.False(frm.btnField.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub StoredTemplateOpensWithPageOneRegions()
        Dim id = StoreTemplate("stored.pdf", MakePdf(2))
        Sql(Sponsor, "INSERT INTO Eforms_TemplateFields (`Form ID`,`Field ID`,`Field Name`,`Page Number`,`pos_X`,`pos_Y`,`width`,`height`)
            VALUES (@p0,1,'a',1,1,1,2,1),(@p0,2,'b',2,1,1,2,1);", id)
        Using frm = OpenForm(id)
            Assert.Equal("stored.pdf", frm.txtTemplateName.Text)
            Assert.True(frm.btnField.Enabled)
            Assert.Equal({"0"}, RegionNames(frm))
            Assert.Equal(New RectangleF(1, 1, 2, 1), frm.GdViewer1.Regions(0).Box)
        End Using
    End Sub

    <Fact>
    Public Sub LoadTemplateFileShowsALocalPdf()
        Using frm = OpenForm()
            LoadPdf(frm, MakePdf(1))
            Assert.True(frm.btnField.Enabled)
            Assert.Equal(1, frm.GdViewer1.CurrentPage)
        End Using
    End Sub

    <Fact>
    Public Sub PagingShowsOnlyThatPagesFields()
        Using frm = OpenForm()
            LoadPdf(frm, MakePdf(2))
            AddField(frm, -60, -60)
            frm.btnNext.PerformClick()
            AddField(frm, 0, 0)
            frm.btnPrevious.PerformClick()
            Assert.Equal({"0"}, RegionNames(frm))
            frm.btnNext.PerformClick()
            Assert.Equal({"1"}, RegionNames(frm))
            Assert.Equal(2, Fields(frm)(2).PageNumber)
        End Using
    End Sub

    <Fact>
    Public Sub AddFieldDrawsARegionForTheNewField()
        Using frm = OpenForm()
            LoadPdf(frm, MakePdf(1))
            AddField(frm, 0, 0)
            ' A click beside it, now in pan mode, adds nothing.
            Drag(frm, 150, 150, 150, 150)
            Dim field = Fields(frm)(1)
            Assert.Equal(1, field.PageNumber)
            Assert.Equal(frm.GdViewer1.Regions.Single().Box, field.FieldLocation)
            Assert.True(field.FieldLocation.Width > 0 AndAlso field.FieldLocation.Height > 0)
            frm.txtFieldName.Text = "Surname"
            frm.ValidateChildren()
            Assert.Equal("Surname", field.FieldName)
            Assert.True(frm.btnField.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingARegionSelectsItsFieldAndDraggingMovesIt()
        Using frm = OpenForm()
            LoadPdf(frm, MakePdf(1))
            AddField(frm, 0, 0)
            frm.txtFieldName.Text = "first"
            frm.ValidateChildren()
            AddField(frm, -100, -100)
            frm.txtFieldName.Text = "second"
            frm.ValidateChildren()
            Dim before = Fields(frm)(1).FieldLocation
            Drag(frm, 10, 10, 30, 50)
            Assert.Equal("first", frm.txtFieldName.Text)
            Dim after = Fields(frm)(1).FieldLocation
            Assert.True(after.X > before.X AndAlso after.Y > before.Y)
            Assert.Equal(before.Size, after.Size)
        End Using
    End Sub

    <Fact>
    Public Sub EditControlsFollowTheFieldsSettings()
        Using frm = OpenForm()
            LoadPdf(frm, MakePdf(1))
            AddField(frm, 0, 0)
            frm.cmbDBColumns.SelectedIndex = 1
            Assert.False(frm.txtDefaultValue.Enabled)
            Assert.Equal({"First Name", "Last Name"}, frm.cmbCustomFieldType.Items.Cast(Of classCustomFields).Select(Function(c) c.Name).ToArray())
            frm.cmbDBColumns.SelectedIndex = 2
            Assert.False(frm.cmbCustomFieldType.Enabled)
            frm.cmbDBColumns.SelectedIndex = 0
            Assert.True(frm.txtDefaultValue.Enabled)
            frm.chkFillable.Checked = True
            Assert.True(frm.grpFillable.Enabled)
            Assert.Equal("Save to", frm.lblLoadSave.Text)
            frm.cmbFieldType.SelectedValue = 1
            Assert.True(frm.txtOption.Enabled)
            Assert.False(frm.txtDefaultValue.Enabled)
            frm.cmbFieldType.SelectedValue = 2
            Assert.False(frm.txtOption.Enabled)
            frm.ValidateChildren()
            Dim field = Fields(frm)(1)
            Assert.Equal({0, 2}, {field.DBField, field.FieldType})
            Assert.True(field.FieldFillable)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheTemplateAndItsFieldsAndUploadsThePdf()
        Dim pdf = MakePdf(1), savedPath As String
        Using frm = OpenForm()
            LoadPdf(frm, pdf)
            frm.txtTemplateName.Text = " Intake "
            AddField(frm, 0, 0)
            frm.txtFieldName.Text = "Surname"
            frm.txtDefaultValue.Text = "none"
            frm.cmbFieldType.SelectedValue = 1
            frm.txtOption.Text = "A|B"
            frm.chkFillable.Checked = True
            frm.chkRequired.Checked = True
            frm.txtQuestion.Text = "Your surname?"
            frm.numQuestionOrder.Value = 2
            frm.numTabNumber.Value = 3
            frm.ValidateChildren()
            frm.cmbDBColumns.SelectedIndex = 1
            frm.cmbCustomFieldType.SelectedValue = 2
            frm.ValidateChildren()
            Assert.Equal({"Saved Successfully"}, Dialogs(AddressOf frm.btnSave.PerformClick))
            savedPath = Sql(Sponsor, "SELECT `Path` FROM Eforms_Templates;").Rows(0)("Path")
            ' Saving again updates the same template and uploads nothing more.
            Assert.Equal({"Saved Successfully"}, Dialogs(AddressOf frm.btnSave.PerformClick))
        End Using

        Dim template = Sql(Sponsor, "SELECT * FROM Eforms_Templates;").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"Intake", savedPath}, {template("Name"), template("Path")})
        Dim copy = IO.Path.GetTempFileName()
        NetworkHelpers.download_files(UCase(Sponsor_Profile.s_sSponsorPrefix) & "/TEMPLATES/" & template("Path"), copy)
        Assert.Equal(IO.File.ReadAllBytes(pdf), IO.File.ReadAllBytes(copy))

        Using frm = OpenForm(template("ID"))
            Drag(frm, 20, 15, 20, 15)
            Assert.Equal({"1", "Surname", "1", "none", "2", "A|B", "Your surname?", "2", "3"},
                         {CStr(frm.cmbDBColumns.SelectedValue), frm.txtFieldName.Text, CStr(frm.cmbFieldType.SelectedValue), frm.txtDefaultValue.Text,
                          CStr(frm.cmbCustomFieldType.SelectedValue), frm.txtOption.Text, frm.txtQuestion.Text, CStr(frm.numQuestionOrder.Value), CStr(frm.numTabNumber.Value)})
            Assert.True(frm.chkFillable.Checked AndAlso frm.chkRequired.Checked)
        End Using
    End Sub
End Class
