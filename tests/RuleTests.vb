Imports System.Net
Imports TELSAREX.Profiles_Policies

' The rules and error paths the jobs rest on.
Public Class RuleTests
    Public Sub New()
        Reset()
    End Sub

    Private Function NewTemplateWithFields(count As Integer) As frmNewOnlineFormTemplates
        Dim frm = OpenForm()
        LoadPdf(frm, MakePdf(1))
        For i = 1 To count
            AddField(frm, -200 + i * 50, 0)
        Next
        Return frm
    End Function

    Private Function Templates() As Integer
        Return Sql(Sponsor, "SELECT * FROM Eforms_Templates;").Rows.Count
    End Function

    <Fact>
    Public Sub FillableFieldWithoutOrderOrTabBlocksTheSave()
        Using frm = NewTemplateWithFields(1)
            frm.chkFillable.Checked = True
            frm.txtFieldName.Text = "Surname"
            frm.numTabNumber.Value = 1
            frm.ValidateChildren()
            Assert.StartsWith("FieldName: Surname is fillable but missing its question order" & vbCrLf, Dialogs(AddressOf frm.btnSave.PerformClick).Single())
        End Using
        Assert.Equal(0, Templates())
    End Sub

    <Fact>
    Public Sub SharedTabAndOrderAsksAndNoSavesNothing()
        Using frm = NewTemplateWithFields(3)
            Assert.StartsWith("Found 2 duplicate keys:", Dialogs(AddressOf frm.btnSave.PerformClick, "No").Single())
        End Using
        Assert.Equal(0, Templates())
    End Sub

    <Fact>
    Public Sub ResaveRenumbersTheFieldsAndDeletesLeftoverRows()
        Dim id = StoreTemplate("resaved.pdf", MakePdf(1))
        Sql(Sponsor, "INSERT INTO Eforms_TemplateFields (`Form ID`,`Field ID`,`Field Name`,`Page Number`,`Tab Number`,`Field Question Order`)
            VALUES (@p0,1,'a',1,1,1),(@p0,3,'c',1,1,2);", id)
        Using frm = OpenForm(id)
            Assert.Equal({"Saved Successfully"}, Dialogs(AddressOf frm.btnSave.PerformClick))
        End Using
        Dim rows = Sql(Sponsor, "SELECT * FROM Eforms_TemplateFields ORDER BY `Field ID`;").Rows.Cast(Of DataRow)
        Assert.Equal({"1 a", "2 c"}, rows.Select(Function(r) r("Field ID") & " " & r("Field Name")).ToArray())
        Assert.Equal("resaved.pdf", Sql(Sponsor, "SELECT `Path` FROM Eforms_Templates;").Rows(0)("Path"))
    End Sub

    <Fact>
    Public Sub FilesThatAreNoPdfAreRefused()
        Dim text = IO.Path.GetTempFileName()
        IO.File.WriteAllText(text, "not a pdf")
        Dim frm As frmNewOnlineFormTemplates = Nothing
        Assert.Equal({"Error loading template"}, Dialogs(Sub() frm = OpenForm(StoreTemplate("text.pdf", text))))
        Assert.False(frm.btnField.Enabled)
        frm.Dispose()

        Using blank = OpenForm()
            LoadPdf(blank, text)
            Assert.False(blank.btnField.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SaveFaultsShowTheirMessages()
        Dim address = Sponsor_Profile.s_ServerAddress
        Dim prefix = Sponsor_Profile.s_sSponsorPrefix
        Using frm = NewTemplateWithFields(1)
            Try
                Dim host = TELSAREX.Helpers.Helpers.ToInsecureString(address).Split(":"c)(0)
                Sponsor_Profile.s_ServerAddress = New NetworkCredential("", host & ":1").SecurePassword
                Assert.Equal({"Could Not Upload Attachments."}, Dialogs(AddressOf frm.btnSave.PerformClick))
                Sponsor_Profile.s_sSponsorPrefix = "missing"
                Assert.Equal({"Error could not save."}, Dialogs(AddressOf frm.btnSave.PerformClick))
            Finally
                Sponsor_Profile.s_ServerAddress = address
                Sponsor_Profile.s_sSponsorPrefix = prefix
            End Try
        End Using
    End Sub
End Class
