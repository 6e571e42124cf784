' Lets a user place input fields on a PDF template and store them in the sponsor database. The PDF
' is shown in GdViewer1, and each rectangle the user draws becomes a classFormFields entry in
' form.lstFormFields. The editing controls are data-bound to whichever field is currently
' selected. Dictionary keys start at 1 and each viewer region is named key - 1, which is how the
' mouse and region events find their field. Show(ID) stores existingID before Load runs, so an
' existing template's row, fields and PDF can be fetched; otherwise the user picks a local PDF.
' Saving checks the ordering, writes the template row, upserts the fields renumbered from 1,
' deletes leftover rows and uploads a newly chosen PDF by FTP.
Imports GdPicture10
Imports TELSAREX.NetworkConnections
Imports TELSAREX.Profiles_Policies

Public Class frmNewOnlineFormTemplates
    ''' <summary>
    ''' After btnLoadTemplate it holds a local file path. After loading an existing template it
    ''' holds the server file name from the Path column.
    ''' </summary>
    Private templatePath As String
    Friend GD As New GdPictureImaging
    ''' <summary>
    ''' Its lstFormFields dictionary is the single store of fields that the viewer regions, the
    ''' bound controls and btnSave_Click all read and write.
    ''' </summary>
    Private form As classFormTemplate

    ''' <summary>
    ''' Index 0 is a blank placeholder added in LoadDropDowns, and cmbDBColumns_SelectedIndexChanged
    ''' treats it as "no column".
    ''' </summary>
    Private dbColumns As List(Of classDBField)
    Private fieldTypes As List(Of classFieldTypes)
    ''' <summary>
    ''' Custom field types grouped by their Column ID, so the DB column chosen in cmbDBColumns
    ''' selects the list shown in cmbCustomFieldType.
    ''' </summary>
    Private dicCustomFields As Dictionary(Of Integer, List(Of classCustomFields))

    ''' <summary>
    ''' Zero or less means the template has no database row yet. btnSave_Click sets it to the
    ''' inserted ID so that later saves update that row instead of inserting again.
    ''' </summary>
    Private existingID As Integer

    ''' <summary>
    ''' True once a local PDF has been loaded and not yet uploaded. It makes the save update Path
    ''' and upload the file.
    ''' </summary>
    Private newTemplate As Boolean = False
    ''' <summary>
    ''' existingID is set before MyBase.Show because the Load handler runs during the first Show and
    ''' reads it.
    ''' </summary>
    Public Sub Show(ByVal ID As Integer)
        existingID = ID
        MyBase.Show()
    End Sub
    Private Sub frmNewOnlineFormTemplates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This part of the code registers the KEY to avoid the ANY PRINTING WATERMARK.
        Dim lman = New LicenseManager
        lman.RegisterKEY(Sponsor_Profile.s_GDLicense)


        ' The collections are created before LoadDropDowns, which fills them, and before the field
        ' rows are added to form.
        dbColumns = New List(Of classDBField)
        fieldTypes = New List(Of classFieldTypes)
        dicCustomFields = New Dictionary(Of Integer, List(Of classCustomFields))
        form = New classFormTemplate

        LoadDropDowns()

        ' Fields are read ordered by Field ID and keyed by that ID. This keeps the keys matching
        ' the key - 1 region names used by the viewer events.
        If existingID > 0 Then

            Dim dbHandle As New CustomConnector("welsavik_" & Sponsor_Profile.s_sSponsorPrefix & "_sponsor", False, True)
            dbHandle.Open()
            dbHandle.Query("Select * from Eforms_Templates WHERE `ID`=" & existingID)


            Dim dtTemplates = dbHandle.GetTable
            dbHandle.Query("Select * from Eforms_TemplateFields WHERE `Form ID`=" & existingID & " Order BY `Field ID`;")
            Dim dtFields = dbHandle.GetTable

            dbHandle.Close()

            ' Only the first row is read; the template is looked up by its unique ID.
            txtTemplateName.Text = dtTemplates.Rows(0)("Name")
            templatePath = dtTemplates.Rows(0)("Path")

            ' The stored Path is a bare file name under the sponsor's TEMPLATES folder, the same
            ' place btnSave_Click uploads to. The PDF is downloaded to a fresh temp file before it
            ' is opened.
            Dim file = System.IO.Path.GetTempFileName
            NetworkHelpers.download_files(UCase(Sponsor_Profile.s_sSponsorPrefix) & "/TEMPLATES/" & templatePath, file)

            Dim m_PDF As New GdPicturePDF
            If m_PDF.LoadFromFile(file, False) = GdPictureStatus.OK Then
                btnField.Enabled = True
                GdViewer1.DisplayFromGdPicturePDF(m_PDF)

                For Each row As DataRow In dtFields.Rows

                    Dim fieldObj As New classFormFields(row)
                    form.lstFormFields.Add(fieldObj.FieldID, fieldObj)

                Next
                ' Only page 1's regions are drawn, since the viewer opens on the first page.
                ' btnNext_Click and btnPrevious_Click redraw the regions for the other pages.
                reloadRegions(1)

            Else
                MessageBox.Show("Error loading template")
            End If

        End If


        ' The handler is attached only after LoadDropDowns has set the DataSource. This way the
        ' initial binding of cmbFieldType does not trigger the enable/disable logic.
        AddHandler cmbFieldType.SelectedValueChanged, AddressOf cmbFieldType_SelectedValueChanged
    End Sub
    ''' <summary>
    ''' Reads the active DB columns, input types and custom field types from the shared database and
    ''' fills the two main combo boxes. dicCustomFields is filled here for use later by
    ''' cmbDBColumns_SelectedIndexChanged.
    ''' </summary>
    Private Sub LoadDropDowns()
        'Dropdowns

        Dim db As New CustomConnector("welsavik_shared", False, True)
        db.Open()
        db.Query("Select * From Eforms_DBColumns WHERE `Active`=1;")
        Dim dbTable = db.GetTable

        db.Query("Select * From Eforms_InputTypes WHERE `Active`=1 Order BY `Display Type`;")
        Dim fieldTypeTable = db.GetTable

        db.Query("Select * From Eforms_CustomFieldTypes;")
        Dim dtCustomFieldTypes As DataTable = db.GetTable
        Dim row As DataRow
        ' Rows are grouped by Column ID. The first row for an ID creates its list and later rows
        ' append to it.
        For Each row In dtCustomFieldTypes.Rows
            If dicCustomFields.ContainsKey(row("Column ID")) = False Then
                dicCustomFields.Add(row("Column ID"), New List(Of classCustomFields))
            End If
            dicCustomFields(row("Column ID")).Add(New classCustomFields(row))
        Next

        db.Close()
        ' The blank entry at index 0 lets a field be linked to no DB column.
        dbColumns.Add(New classDBField())
        For Each row In dbTable.Rows
            dbColumns.Add(New classDBField(row))
        Next

        For Each row In fieldTypeTable.Rows
            fieldTypes.Add(New classFieldTypes(row))
        Next

        cmbDBColumns.DataSource = dbColumns
        cmbDBColumns.DisplayMember = "DisplayName"
        cmbDBColumns.ValueMember = "ID"

        cmbFieldType.DataSource = fieldTypes
        cmbFieldType.DisplayMember = "DisplayTypeName"
        cmbFieldType.ValueMember = "ID"
    End Sub
    Private Sub cmbFieldType_SelectedValueChanged(sender As Object, e As EventArgs)
        ' Field types 1 and 7 take option text instead of a default value; every other type does
        ' the reverse.
        If cmbFieldType.SelectedValue = 1 OrElse cmbFieldType.SelectedValue = 7 Then
            txtOption.Enabled = True
            txtDefaultValue.Enabled = False

        Else
            txtOption.Enabled = False
            txtDefaultValue.Enabled = True
        End If

    End Sub

    Private Sub btnLoadTemplate_Click(sender As Object, e As EventArgs) Handles btnLoadTemplate.Click
        Dim ofdTemplate As New OpenFileDialog
        ofdTemplate.DefaultExt = "pdf"
        ofdTemplate.Filter = "pdf files (*.pdf)|*.pdf"
        ofdTemplate.ShowDialog()
        ' If the dialog is cancelled, FileName is empty and the If below skips everything.
        templatePath = ofdTemplate.FileName

        If templatePath <> "" Then
            Dim m_PDF As New GdPicturePDF
            If m_PDF.LoadFromFile(templatePath, False) = GdPictureStatus.OK Then
                GdViewer1.DisplayFromGdPicturePDF(m_PDF)
                btnField.Enabled = True
                newTemplate = True
                reloadRegions(1)
            End If


        End If
    End Sub

    ''' <summary>
    ''' Draws a red region for every field whose PageNumber equals pageNum, named key - 1 so the
    ''' region events can map it back to its dictionary entry.
    ''' </summary>
    Private Sub reloadRegions(pageNum As Integer)

        For Each f As KeyValuePair(Of Integer, classFormFields) In form.lstFormFields
            Dim ID = f.Key
            Dim field = f.Value
            If field.PageNumber = pageNum Then
                GdViewer1.AddRegionInches(ID - 1, field.FieldLocation.X, field.FieldLocation.Y, field.FieldLocation.Width, field.FieldLocation.Height, ForegroundMixMode.ForegroundMixModeMASKPEN, Color.Red)
            End If
        Next
    End Sub


    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        GdViewer1.DisplayNextPage()
        ' Regions belong to the page shown, so the old page's regions are removed before the new
        ' page's are drawn.
        GdViewer1.RemoveAllRegions()
        reloadRegions(GdViewer1.CurrentPage)
    End Sub

    Private Sub btnPrevious_Click(sender As Object, e As EventArgs) Handles btnPrevious.Click
        GdViewer1.DisplayPreviousPage()
        GdViewer1.RemoveAllRegions()
        reloadRegions(GdViewer1.CurrentPage)
    End Sub

    ''' <summary>
    ''' Starts a new field. Bindings are cleared first so that control resets cannot write into the
    ''' previously selected field. The button stays disabled until GdViewer1_MouseUp records the
    ''' rectangle. For example, with three fields the new one gets key 4 on the current page.
    ''' </summary>
    Private Sub btnField_Click(sender As Object, e As EventArgs) Handles btnField.Click
        ClearBindings()
        GdViewer1.MouseMode = ViewerMouseMode.MouseModeAreaSelection
        btnField.Enabled = False

        form.lstFormFields.Add(form.lstFormFields.Count + 1, New classFormFields(GdViewer1.CurrentPage))
        ' Resets the DB column selection for the new field before any bindings are attached.
        cmbDBColumns.SelectedValue = -1


    End Sub

    ''' <summary>
    ''' Only acts while a rectangle is being drawn in area-selection mode, i.e. after
    ''' btnField_Click. In pan mode, clicks go to the region events instead.
    ''' </summary>
    Private Sub GdViewer1_MouseUp(sender As Object, e As MouseEventArgs) Handles GdViewer1.MouseUp
        If GdViewer1.IsRect AndAlso GdViewer1.MouseMode = ViewerMouseMode.MouseModeAreaSelection Then
            Dim rect = New RectangleF
            GdViewer1.GetRectCoordinatesOnDocumentInches(rect.X, rect.Y, rect.Width, rect.Height)
            ' Region names are always key - 1. Right after the add in btnField_Click, the new
            ' field's key is Count, so its name is Count - 1.
            GdViewer1.AddRegionInches(form.lstFormFields.Count - 1, rect.X, rect.Y, rect.Width, rect.Height, ForegroundMixMode.ForegroundMixModeMASKPEN, Color.Red)

            GdViewer1.MouseMode = ViewerMouseMode.MouseModePan
            btnField.Enabled = True
            ' The newest field is the one at key Count, the entry btnField_Click just added. It
            ' takes the rectangle in inches and becomes the bound field.
            form.lstFormFields(form.lstFormFields.Count).FieldLocation = rect
            AddBindings(form.lstFormFields(form.lstFormFields.Count))

        End If
    End Sub

    ''' <summary>
    ''' Copies a region's moved or resized bounds back into its field. The field key is the region
    ''' name plus one, so region "2" updates key 3.
    ''' </summary>
    Private Sub GdViewer1_RegionEditedByUser(ByVal RegionID As Integer) Handles GdViewer1.RegionEditedByUser
        Dim rect = New RectangleF
        Dim ID = CInt(GdViewer1.GetRegionName(RegionID) + 1)
        rect.X = GdViewer1.GetRegionLeft(RegionID)
        rect.Y = GdViewer1.GetRegionTop(RegionID)
        rect.Width = GdViewer1.GetRegionWidth(RegionID)
        rect.Height = GdViewer1.GetRegionHeight(RegionID)
        form.lstFormFields(ID).FieldLocation = rect
    End Sub

    ''' <summary>
    ''' Selecting an existing region rebinds every editing control to that region's field.
    ''' </summary>
    Private Sub GdViewer1_RegionSelectedByUser(ByVal RegionID As Integer) Handles GdViewer1.RegionSelectedByUser
        ClearBindings()
        Dim ID = CInt(GdViewer1.GetRegionName(RegionID) + 1)

        AddBindings(form.lstFormFields(ID))

    End Sub


    ''' <summary>
    ''' Must run before AddBindings on a new field. WinForms will not add a second binding for a
    ''' property that is already bound.
    ''' </summary>
    Private Sub ClearBindings()
        ' Under Mono a cleared binding still answers its control's Validating event and would go on
        ' writing into the field it was bound to, so it is told to stop writing first.
        For Each c As Control In {cmbDBColumns, txtFieldName, cmbFieldType, txtDefaultValue, cmbCustomFieldType, chkFillable, chkRequired, txtQuestion, txtOption, numQuestionOrder, numTabNumber}
            For Each b As Binding In c.DataBindings
                b.DataSourceUpdateMode = DataSourceUpdateMode.Never
            Next
        Next
        cmbDBColumns.DataBindings.Clear()
        txtFieldName.DataBindings.Clear()
        cmbFieldType.DataBindings.Clear()
        txtDefaultValue.DataBindings.Clear()
        cmbCustomFieldType.DataBindings.Clear()

        chkFillable.DataBindings.Clear()
        chkRequired.DataBindings.Clear()

        txtQuestion.DataBindings.Clear()
        txtOption.DataBindings.Clear()
        numQuestionOrder.DataBindings.Clear()
        numTabNumber.DataBindings.Clear()
    End Sub
    ''' <summary>
    ''' Binds the editing controls straight to fObj's properties. Edits are stored in the instance
    ''' held in form.lstFormFields, and btnSave_Click reads them from there.
    ''' </summary>
    Private Sub AddBindings(fObj As classFormFields)

        cmbDBColumns.DataBindings.Add("SelectedValue", fObj, "DBField")
        txtFieldName.DataBindings.Add("Text", fObj, "FieldName")
        cmbFieldType.DataBindings.Add("SelectedValue", fObj, "FieldType")
        txtDefaultValue.DataBindings.Add("Text", fObj, "FieldDefaultValue")
        cmbCustomFieldType.DataBindings.Add("SelectedValue", fObj, "CustomFieldType")

        chkFillable.DataBindings.Add("Checked", fObj, "FieldFillable")
        chkRequired.DataBindings.Add("Checked", fObj, "FieldRequired")

        txtQuestion.DataBindings.Add("Text", fObj, "FieldQuestion")
        txtOption.DataBindings.Add("Text", fObj, "FieldOption")
        numQuestionOrder.DataBindings.Add("Value", fObj, "FieldQuestionOrder")
        numTabNumber.DataBindings.Add("Value", fObj, "TabSection")
    End Sub
    ''' <summary>
    ''' Any index above 0 is a real DB column, so the default value is disabled. Custom field types
    ''' are offered only when that column ID has entries in dicCustomFields.
    ''' </summary>
    Private Sub cmbDBColumns_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDBColumns.SelectedIndexChanged

        If cmbDBColumns.SelectedIndex > 0 Then
            txtDefaultValue.Enabled = False
            If dicCustomFields.ContainsKey(cmbDBColumns.SelectedValue) Then
                cmbCustomFieldType.Enabled = True
                cmbCustomFieldType.DataSource = dicCustomFields(cmbDBColumns.SelectedValue)
                cmbCustomFieldType.DisplayMember = "Name"
                cmbCustomFieldType.ValueMember = "ID"
                ' Resets the choice each time the column changes, so a custom type from another
                ' column is not kept.
                cmbCustomFieldType.SelectedValue = 0
            Else
                cmbCustomFieldType.DataSource = Nothing
                cmbCustomFieldType.Enabled = False
            End If

        Else
            txtDefaultValue.Enabled = True
            cmbCustomFieldType.Enabled = False
            cmbCustomFieldType.DataSource = Nothing
        End If


    End Sub

    Private Sub chkFillable_CheckedChanged(sender As Object, e As EventArgs) Handles chkFillable.CheckedChanged
        ' A fillable field enables the fillable group. The label then reads "Save to" rather than
        ' "Loads From" for the linked DB column.
        grpFillable.Enabled = chkFillable.Checked
        If chkFillable.Checked Then
            lblLoadSave.Text = "Save to"
        Else
            lblLoadSave.Text = "Loads From"
        End If
    End Sub

    ''' <summary>
    ''' Runs CheckMissingOrder and then CheckOrder before writing anything. Missing orders block the
    ''' save, while duplicate orders only ask for confirmation.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim missingOrderWarning = CheckMissingOrder()

        ' Both checks return Nothing when there is nothing to report, and VB compares Nothing as
        ' equal to "" here.
        If missingOrderWarning <> "" Then
            MessageBox.Show(missingOrderWarning, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub
        End If

        Dim orderWarning = CheckOrder()

        If orderWarning <> "" Then
            Dim dialog = MessageBox.Show(orderWarning, "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            If dialog = DialogResult.No Then

                Exit Sub
            End If

        End If

        Dim FormID As Integer
        Dim dbHandle = New CustomConnector("welsavik_" & Sponsor_Profile.s_sSponsorPrefix & "_sponsor", False, True)
        ' GetTempFileName gives a unique name. Its bare file name becomes both the Path value and
        ' the server file name used in the upload below.
        Dim templateFile = System.IO.Path.GetTempFileName

        Try
            dbHandle.Open()
            If existingID <= 0 Then
                dbHandle.Query("INSERT INTO Eforms_Templates (`Path`,`Name`) VALUES (@Path,@Name);")
                dbHandle.AddParameter("@Name", txtTemplateName.Text.Trim())
                dbHandle.AddParameter("@Path", IO.Path.GetFileName(templateFile))
                dbHandle.ExecuteNonQuery()
                FormID = dbHandle.LastInsertedID
                existingID = FormID
            Else
                ' Path is changed only when a new PDF was chosen. Otherwise the row keeps pointing
                ' at the file already on the server.
                If newTemplate Then
                    dbHandle.Query("UPDATE Eforms_Templates SET `Path`=@Path, `Name`=@Name WHERE `ID`=@ID;")
                Else
                    dbHandle.Query("UPDATE Eforms_Templates SET `Name`=@Name WHERE `ID`=@ID;")
                End If

                dbHandle.AddParameter("@Name", txtTemplateName.Text.Trim())
                dbHandle.AddParameter("@Path", IO.Path.GetFileName(templateFile))
                dbHandle.AddParameter("@ID", existingID)
                dbHandle.ExecuteNonQuery()
                FormID = existingID
            End If


            ' Fields are renumbered 1, 2, 3… in the dictionary's enumeration order, whatever their
            ' keys were. The stored Field IDs therefore always run without gaps.
            Dim fieldID = 1

            For Each f As KeyValuePair(Of Integer, classFormFields) In form.lstFormFields

                Dim fieldObj = f.Value

                ' Inserts the row, or updates every column when a row with the same key already
                ' exists.
                dbHandle.Query("INSERT INTO `welsavik_" & Sponsor_Profile.s_sSponsorPrefix & "_sponsor`.`Eforms_TemplateFields` (`Form ID`,`Field ID`,`Field Name`,`Field Type ID`,`Field Default Value`,`Custom Field Type ID`,`pos_X`,`pos_Y`,`width`,`height`,`isFillable`,`isRequired`,`Field Question Order`,`Question Text`,`Option Text`,`Tab Number`,`Page Number`,`DB Link`) VALUES (@TemplateID, @FieldID, @FieldName, @FieldType,@FieldDefaultValue, @CustomFieldType, @pos_X, @pos_Y, @width, @height, @FieldFillable, @FieldRequried, @FieldOrder, @FieldQuestion, @FieldOption, @TabSection, @PageNum, @DBLink)  ON DUPLICATE KEY UPDATE `Field Name`=@FieldName,`Field Type ID`=@FieldType,`Field Default Value`=@FieldDefaultValue,`Custom Field Type ID`=@CustomFieldType,`pos_X`=@pos_X,`pos_Y`=@pos_Y,`width`=@width,`height`=@height,`isFillable`=@FieldFillable,`isRequired`=@FieldRequried,`Field Question Order`=@FieldOrder,`Question Text`=@FieldQuestion,`Option Text`=@FieldOption,`Tab Number`=@TabSection,`Page Number`=@PageNum,`DB Link`=@DBLink;")

                dbHandle.AddParameter("@TemplateID", FormID)
                dbHandle.AddParameter("@FieldID", fieldID)
                dbHandle.AddParameter("@FieldName", fieldObj.FieldName)
                dbHandle.AddParameter("@FieldType", fieldObj.FieldType)
                dbHandle.AddParameter("@FieldDefaultValue", fieldObj.FieldDefaultValue)
                dbHandle.AddParameter("@CustomFieldType", fieldObj.CustomFieldType)
                dbHandle.AddParameter("@pos_X", fieldObj.FieldLocation.X)
                dbHandle.AddParameter("@pos_Y", fieldObj.FieldLocation.Y)
                dbHandle.AddParameter("@width", fieldObj.FieldLocation.Width)
                dbHandle.AddParameter("@height", fieldObj.FieldLocation.Height)
                dbHandle.AddParameter("@FieldFillable", fieldObj.FieldFillable)
                dbHandle.AddParameter("@FieldRequried", fieldObj.FieldRequired)
                dbHandle.AddParameter("@FieldOrder", fieldObj.FieldQuestionOrder)
                dbHandle.AddParameter("@FieldQuestion", fieldObj.FieldQuestion)
                dbHandle.AddParameter("@FieldOption", fieldObj.FieldOption)
                dbHandle.AddParameter("@TabSection", fieldObj.TabSection)
                dbHandle.AddParameter("@PageNum", fieldObj.PageNumber)
                dbHandle.AddParameter("@DBLink", fieldObj.DBField)
                dbHandle.ExecuteNonQuery()
                ' The parameters are cleared so the next field's query does not also carry this
                ' field's values.
                dbHandle.ClearParameters()

                fieldID = fieldID + 1
            Next

            ' Removes rows left from an earlier, longer save. For example, if 5 fields were stored
            ' and 3 are saved now, fieldID ends at 4 and rows 4 and 5 are deleted.
            dbHandle.Query("DELETE FROM Eforms_TemplateFields WHERE `Form ID`=@FormID AND `Field ID`>=@FieldID;")
            dbHandle.AddParameter("@FormID", FormID)
            dbHandle.AddParameter("@FieldID", fieldID)
            dbHandle.ExecuteNonQuery()

            dbHandle.Close()

            ' The PDF is uploaded only after the database writes succeed. If the upload fails,
            ' newTemplate stays True, so the next save writes a new Path and tries again.
            If newTemplate Then
                Dim serverFilePath = UCase(Sponsor_Profile.s_sSponsorPrefix) & "/TEMPLATES/" & IO.Path.GetFileName(templateFile)

                If NetworkHelpers.Upload(
                    templatePath,
                    "ftp://" & TELSAREX.Helpers.Helpers.ToInsecureString(Sponsor_Profile.s_ServerAddress) & "/" & serverFilePath,
                    "Could Not Upload Attachments."
                ) Then
                    newTemplate = False
                    MessageBox.Show("Saved Successfully")
                End If

            Else
                MessageBox.Show("Saved Successfully")
            End If


        Catch ex As Exception
            dbHandle.Close()
            MessageBox.Show("Error could not save.")

        End Try


    End Sub

    ''' <summary>
    ''' Lists fillable fields whose question order or tab number is 0, one line per field.
    ''' Non-fillable fields are ignored. For example, a fillable field "Age" with both values at 0
    ''' gives "FieldName: Age is fillable but missing its question order/tab order".
    ''' </summary>
    Private Function CheckMissingOrder() As String

        Dim missingOrderStr As String = Nothing

        For Each f As KeyValuePair(Of Integer, classFormFields) In form.lstFormFields

            Dim fieldObj = f.Value
            If fieldObj.FieldFillable = True Then
                Dim missingFields = New List(Of String)
                If fieldObj.FieldQuestionOrder = 0 Then
                    missingFields.Add("question order")
                End If

                If fieldObj.TabSection = 0 Then
                    missingFields.Add("tab order")
                End If

                If missingFields.Count > 0 Then
                    missingOrderStr = missingOrderStr & $"FieldName: {fieldObj.FieldName} is fillable but missing its " & String.Join("/", missingFields.ToArray) & vbCrLf
                End If

            End If
        Next

        Return missingOrderStr

    End Function

    ''' <summary>
    ''' Groups every field, fillable or not, by its tab and question order pair. The first field
    ''' with a pair is not listed; each later field with the same pair is listed. Three fields at
    ''' tab 1, order 2 give "Found 2 duplicate keys". Two non-fillable fields left at 0/0 also
    ''' produce a warning.
    ''' </summary>
    Private Function CheckOrder() As String

        Dim warningStr As String = Nothing

        Dim tempDic = New Dictionary(Of String, List(Of Integer))
        Dim duplicateOrder = New List(Of Integer)

        For Each f As KeyValuePair(Of Integer, classFormFields) In form.lstFormFields

            Dim questionOrderStr = $"TabOrder:{f.Value.TabSection}-QuestionOrder:{f.Value.FieldQuestionOrder}"
            If tempDic.ContainsKey(questionOrderStr) Then
                tempDic(questionOrderStr).Add(f.Key)
                duplicateOrder.Add(f.Key)
            Else
                tempDic.Add(questionOrderStr, New List(Of Integer)({f.Key}))
            End If

        Next

        If duplicateOrder.Count > 0 Then
            If duplicateOrder.Count = 1 Then
                warningStr = $"Found {duplicateOrder.Count} duplicate key:"
            Else
                warningStr = $"Found {duplicateOrder.Count} duplicate keys:"
            End If

            For Each ID As Integer In duplicateOrder
                warningStr = warningStr & ($"{vbCrLf} FieldName:{form.lstFormFields(ID).FieldName} TabSection: {form.lstFormFields(ID).TabSection}, QuestionOrder: {form.lstFormFields(ID).FieldQuestionOrder}")
            Next

            ' The text ends with a question because btnSave_Click shows it in a Yes/No box and
            ' stops on No.
            warningStr = warningStr & vbCrLf & vbCrLf & "Multiple fields have the same TabSection and QuestionOrder. Do you want to continue?"

        End If

        Return warningStr


    End Function


End Class
