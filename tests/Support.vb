Imports System.Net
Imports System.Reflection
Imports TELSAREX.NetworkConnections
Imports TELSAREX.Profiles_Policies

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the tests share: the databases' rows, test PDFs, the form as the start opens it, its mouse
' and its dialogs.
Module Support
    Public ReadOnly Sponsor As String = "welsavik_" & Sponsor_Profile.s_sSponsorPrefix & "_sponsor"

    ' Runs SQL whose values are @p0, @p1, ... and returns what it selects.
    Function Sql(database As String, text As String, ParamArray values() As Object) As DataTable
        Dim db As New CustomConnector(database, False, True)
        db.Open()
        db.Query(text)
        For i = 0 To values.Length - 1
            db.AddParameter("@p" & i, values(i))
        Next
        Dim table = db.GetTable()
        db.Close()
        Return table
    End Function

    ' Empty template tables and a known set of lookup rows, some inactive.
    Sub Reset()
        Sql("welsavik_shared", "TRUNCATE Eforms_DBColumns; TRUNCATE Eforms_InputTypes; TRUNCATE Eforms_CustomFieldTypes;
            INSERT INTO Eforms_DBColumns (`Display Name`,`Active`) VALUES ('Member Name',1),('Member Email',1),('Retired',0);
            INSERT INTO Eforms_InputTypes (`Display Type`,`Active`) VALUES ('Radio',1),('Text',1),('Old',0),('Checkbox',1);
            INSERT INTO Eforms_CustomFieldTypes (`Column ID`,`Display Name`) VALUES (1,'First Name'),(1,'Last Name');")
        Sql(Sponsor, "TRUNCATE Eforms_Templates; TRUNCATE Eforms_TemplateFields;")
    End Sub

    Function MakePdf(pages As Integer) As String
        Dim file = IO.Path.GetTempFileName() & ".pdf"
        Dim kids = String.Join(" ", Enumerable.Range(3, pages).Select(Function(n) n & " 0 R"))
        Dim text = $"%PDF-1.4{vbLf}1 0 obj <</Type /Catalog /Pages 2 0 R>> endobj{vbLf}2 0 obj <</Type /Pages /Kids [{kids}] /Count {pages}>> endobj{vbLf}"
        For n = 3 To pages + 2
            text &= $"{n} 0 obj <</Type /Page /Parent 2 0 R /MediaBox [0 0 612 792]>> endobj{vbLf}"
        Next
        IO.File.WriteAllText(file, text & $"trailer <</Root 1 0 R>>{vbLf}%%EOF")
        Return file
    End Function

    ' A stored template whose file is on the file server; returns its ID.
    Function StoreTemplate(name As String, file As String) As Integer
        Dim address = TELSAREX.Helpers.Helpers.ToInsecureString(Sponsor_Profile.s_ServerAddress)
        Assert.True(NetworkHelpers.Upload(file, $"ftp://{address}/{UCase(Sponsor_Profile.s_sSponsorPrefix)}/TEMPLATES/{name}", "upload failed"))
        Sql(Sponsor, "INSERT INTO Eforms_Templates (`Path`,`Name`) VALUES (@p0,@p0);", name)
        Return Sql(Sponsor, "SELECT `ID` FROM Eforms_Templates WHERE `Name`=@p0;", name).Rows(0)("ID")
    End Function

    Function OpenForm(Optional id As Integer = 0) As frmNewOnlineFormTemplates
        Dim frm As New frmNewOnlineFormTemplates
        frm.Show(id)
        Application.DoEvents()
        Return frm
    End Function

    Function Fields(frm As frmNewOnlineFormTemplates) As Dictionary(Of Integer, classFormFields)
        Dim form = GetType(frmNewOnlineFormTemplates).GetField("form", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return CType(form.GetValue(frm), classFormTemplate).lstFormFields
    End Function

    Function RegionNames(frm As frmNewOnlineFormTemplates) As String()
        Return frm.GdViewer1.Regions.Select(Function(r) r.Name).ToArray()
    End Function

    ' A left-button drag on the viewer, in pixels from its centre, where the page's centre is.
    Sub Drag(frm As frmNewOnlineFormTemplates, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        Dim centre = New Point(frm.GdViewer1.ClientSize.Width \ 2, frm.GdViewer1.ClientSize.Height \ 2)
        For Each [step] In {("OnMouseDown", x1, y1), ("OnMouseMove", x2, y2), ("OnMouseUp", x2, y2)}
            Dim handler = GetType(Control).GetMethod([step].Item1, BindingFlags.NonPublic Or BindingFlags.Instance)
            handler.Invoke(frm.GdViewer1, {New MouseEventArgs(MouseButtons.Left, 1, centre.X + [step].Item2, centre.Y + [step].Item3, 0)})
        Next
    End Sub

    ' Add Field, then a 40 by 30 pixel rectangle drawn from the given point.
    Sub AddField(frm As frmNewOnlineFormTemplates, x As Integer, y As Integer)
        frm.btnField.PerformClick()
        Drag(frm, x, y, x + 40, y + 30)
    End Sub

    Sub LoadPdf(frm As frmNewOnlineFormTemplates, file As String)
        Dialogs(AddressOf frm.btnLoadTemplate.PerformClick, file:=file)
    End Sub

    ' Runs action and answers every dialog it opens: the file dialog with file, a message box with
    ' the button named answer. Returns the messages shown.
    Function Dialogs(action As Action, Optional answer As String = "OK", Optional file As String = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) Not TypeOf f Is frmNewOnlineFormTemplates).ToList()
                        Dim controls = Descendants(dialog)
                        If dialog.Text = "Open" Then
                            controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                            controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                        Else
                            messages.Add(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
                            controls.OfType(Of Button).First(Function(b) b.Text = answer).PerformClick()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Application.DoEvents()
        Return messages
    End Function

    Private Function Descendants(parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In parent.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function
End Module
