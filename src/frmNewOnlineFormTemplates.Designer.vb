<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmNewOnlineFormTemplates
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GdViewer1 = New GdPicture10.GdViewer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTemplateName = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDefaultValue = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbCustomFieldType = New System.Windows.Forms.ComboBox()
        Me.grpFillable = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtOption = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtQuestion = New System.Windows.Forms.TextBox()
        Me.numTabNumber = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkRequired = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numQuestionOrder = New System.Windows.Forms.NumericUpDown()
        Me.lblLoadSave = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbDBColumns = New System.Windows.Forms.ComboBox()
        Me.chkFillable = New System.Windows.Forms.CheckBox()
        Me.cmbFieldType = New System.Windows.Forms.ComboBox()
        Me.txtFieldName = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnField = New System.Windows.Forms.Button()
        Me.btnLoadTemplate = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpFillable.SuspendLayout()
        CType(Me.numTabNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQuestionOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GdViewer1
        '
        Me.GdViewer1.AllowDropFile = False
        Me.GdViewer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GdViewer1.AnimateGIF = False
        Me.GdViewer1.AnnotationDropShadow = False
        Me.GdViewer1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.GdViewer1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.GdViewer1.BackColor = System.Drawing.Color.Black
        Me.GdViewer1.BackgroundImage = Nothing
        Me.GdViewer1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GdViewer1.ContinuousViewMode = True
        Me.GdViewer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.GdViewer1.DisplayQuality = GdPicture10.DisplayQuality.DisplayQualityBicubic
        Me.GdViewer1.DisplayQualityAuto = False
        Me.GdViewer1.DocumentAlignment = GdPicture10.ViewerDocumentAlignment.DocumentAlignmentMiddleCenter
        Me.GdViewer1.DocumentPosition = GdPicture10.ViewerDocumentPosition.DocumentPositionMiddleCenter
        Me.GdViewer1.EnabledProgressBar = True
        Me.GdViewer1.EnableICM = False
        Me.GdViewer1.EnableMenu = True
        Me.GdViewer1.EnableMouseWheel = True
        Me.GdViewer1.ForceScrollBars = False
        Me.GdViewer1.ForceTemporaryModeForImage = False
        Me.GdViewer1.ForceTemporaryModeForPDF = False
        Me.GdViewer1.ForeColor = System.Drawing.Color.Black
        Me.GdViewer1.Gamma = 1.0!
        Me.GdViewer1.HQAnnotationRendering = True
        Me.GdViewer1.IgnoreDocumentResolution = False
        Me.GdViewer1.KeepDocumentPosition = False
        Me.GdViewer1.Location = New System.Drawing.Point(0, 0)
        Me.GdViewer1.LockViewer = False
        Me.GdViewer1.MagnifierHeight = 90
        Me.GdViewer1.MagnifierWidth = 160
        Me.GdViewer1.MagnifierZoomX = 2.0!
        Me.GdViewer1.MagnifierZoomY = 2.0!
        Me.GdViewer1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GdViewer1.MouseButtonForMouseMode = GdPicture10.MouseButton.MouseButtonLeft
        Me.GdViewer1.MouseMode = GdPicture10.ViewerMouseMode.MouseModePan
        Me.GdViewer1.MouseWheelMode = GdPicture10.ViewerMouseWheelMode.MouseWheelModeZoom
        Me.GdViewer1.Name = "GdViewer1"
        Me.GdViewer1.OptimizeDrawingSpeed = False
        Me.GdViewer1.PdfDisplayFormField = True
        Me.GdViewer1.PdfEnableFileLinks = True
        Me.GdViewer1.PdfEnableLinks = True
        Me.GdViewer1.PdfShowDialogForPassword = True
        Me.GdViewer1.PdfVerifyDigitalCertificates = False
        Me.GdViewer1.RectBorderColor = System.Drawing.Color.Black
        Me.GdViewer1.RectBorderSize = 1
        Me.GdViewer1.RectIsEditable = True
        Me.GdViewer1.RegionsAreEditable = True
        Me.GdViewer1.ScrollBars = True
        Me.GdViewer1.ScrollLargeChange = CType(50, Short)
        Me.GdViewer1.ScrollSmallChange = CType(1, Short)
        Me.GdViewer1.SilentMode = True
        Me.GdViewer1.Size = New System.Drawing.Size(648, 505)
        Me.GdViewer1.TabIndex = 1
        Me.GdViewer1.Zoom = 0.001R
        Me.GdViewer1.ZoomCenterAtMousePosition = False
        Me.GdViewer1.ZoomMode = GdPicture10.ViewerZoomMode.ZoomModeFitToViewer
        Me.GdViewer1.ZoomStep = 10
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GdViewer1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtTemplateName)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSave)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnField)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnLoadTemplate)
        Me.SplitContainer1.Size = New System.Drawing.Size(1142, 554)
        Me.SplitContainer1.SplitterDistance = 651
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnPrevious)
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 501)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(651, 53)
        Me.Panel1.TabIndex = 4
        '
        'btnPrevious
        '
        Me.btnPrevious.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnPrevious.Font = New System.Drawing.Font("Arial Rounded MT Bold", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Location = New System.Drawing.Point(0, 0)
        Me.btnPrevious.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(124, 53)
        Me.btnPrevious.TabIndex = 3
        Me.btnPrevious.Text = "Previous Page"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnNext.Font = New System.Drawing.Font("Arial Rounded MT Bold", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(513, 0)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(138, 53)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "Next Page"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 18)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 12)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Template Name"
        '
        'txtTemplateName
        '
        Me.txtTemplateName.Location = New System.Drawing.Point(10, 33)
        Me.txtTemplateName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtTemplateName.Name = "txtTemplateName"
        Me.txtTemplateName.Size = New System.Drawing.Size(210, 20)
        Me.txtTemplateName.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtDefaultValue)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.cmbCustomFieldType)
        Me.GroupBox2.Controls.Add(Me.grpFillable)
        Me.GroupBox2.Controls.Add(Me.lblLoadSave)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbDBColumns)
        Me.GroupBox2.Controls.Add(Me.chkFillable)
        Me.GroupBox2.Controls.Add(Me.cmbFieldType)
        Me.GroupBox2.Controls.Add(Me.txtFieldName)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 105)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(475, 377)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Field Info"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 148)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 12)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Field Default Value"
        '
        'txtDefaultValue
        '
        Me.txtDefaultValue.Location = New System.Drawing.Point(7, 165)
        Me.txtDefaultValue.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtDefaultValue.Name = "txtDefaultValue"
        Me.txtDefaultValue.Size = New System.Drawing.Size(210, 20)
        Me.txtDefaultValue.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(247, 150)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 12)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Custom Field Type"
        '
        'cmbCustomFieldType
        '
        Me.cmbCustomFieldType.FormattingEnabled = True
        Me.cmbCustomFieldType.Location = New System.Drawing.Point(246, 165)
        Me.cmbCustomFieldType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbCustomFieldType.Name = "cmbCustomFieldType"
        Me.cmbCustomFieldType.Size = New System.Drawing.Size(176, 20)
        Me.cmbCustomFieldType.TabIndex = 11
        '
        'grpFillable
        '
        Me.grpFillable.Controls.Add(Me.Label9)
        Me.grpFillable.Controls.Add(Me.txtOption)
        Me.grpFillable.Controls.Add(Me.Label3)
        Me.grpFillable.Controls.Add(Me.txtQuestion)
        Me.grpFillable.Controls.Add(Me.numTabNumber)
        Me.grpFillable.Controls.Add(Me.Label5)
        Me.grpFillable.Controls.Add(Me.chkRequired)
        Me.grpFillable.Controls.Add(Me.Label4)
        Me.grpFillable.Controls.Add(Me.numQuestionOrder)
        Me.grpFillable.Enabled = False
        Me.grpFillable.Location = New System.Drawing.Point(2, 204)
        Me.grpFillable.Name = "grpFillable"
        Me.grpFillable.Size = New System.Drawing.Size(458, 167)
        Me.grpFillable.TabIndex = 5
        Me.grpFillable.TabStop = False
        Me.grpFillable.Text = "Fillable Fields - For Web App"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 86)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 12)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Field Option"
        '
        'txtOption
        '
        Me.txtOption.Location = New System.Drawing.Point(7, 101)
        Me.txtOption.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtOption.MaxLength = 256
        Me.txtOption.Name = "txtOption"
        Me.txtOption.Size = New System.Drawing.Size(436, 20)
        Me.txtOption.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 43)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Field Question"
        '
        'txtQuestion
        '
        Me.txtQuestion.Location = New System.Drawing.Point(7, 58)
        Me.txtQuestion.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtQuestion.MaxLength = 256
        Me.txtQuestion.Name = "txtQuestion"
        Me.txtQuestion.Size = New System.Drawing.Size(436, 20)
        Me.txtQuestion.TabIndex = 13
        '
        'numTabNumber
        '
        Me.numTabNumber.Location = New System.Drawing.Point(8, 141)
        Me.numTabNumber.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.numTabNumber.Name = "numTabNumber"
        Me.numTabNumber.Size = New System.Drawing.Size(140, 20)
        Me.numTabNumber.TabIndex = 15
        Me.numTabNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 126)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 12)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Tab Section"
        '
        'chkRequired
        '
        Me.chkRequired.AutoSize = True
        Me.chkRequired.Location = New System.Drawing.Point(7, 19)
        Me.chkRequired.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkRequired.Name = "chkRequired"
        Me.chkRequired.Size = New System.Drawing.Size(75, 16)
        Me.chkRequired.TabIndex = 12
        Me.chkRequired.Text = "Required"
        Me.chkRequired.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(154, 126)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 12)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Field Question Order"
        '
        'numQuestionOrder
        '
        Me.numQuestionOrder.Location = New System.Drawing.Point(156, 141)
        Me.numQuestionOrder.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.numQuestionOrder.Name = "numQuestionOrder"
        Me.numQuestionOrder.Size = New System.Drawing.Size(140, 20)
        Me.numQuestionOrder.TabIndex = 16
        Me.numQuestionOrder.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoadSave
        '
        Me.lblLoadSave.AutoSize = True
        Me.lblLoadSave.Location = New System.Drawing.Point(7, 53)
        Me.lblLoadSave.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLoadSave.Name = "lblLoadSave"
        Me.lblLoadSave.Size = New System.Drawing.Size(71, 12)
        Me.lblLoadSave.TabIndex = 18
        Me.lblLoadSave.Text = "Loads From"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(247, 103)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Field Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 101)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 12)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Field Name"
        '
        'cmbDBColumns
        '
        Me.cmbDBColumns.FormattingEnabled = True
        Me.cmbDBColumns.Location = New System.Drawing.Point(6, 68)
        Me.cmbDBColumns.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbDBColumns.Name = "cmbDBColumns"
        Me.cmbDBColumns.Size = New System.Drawing.Size(416, 20)
        Me.cmbDBColumns.TabIndex = 7
        '
        'chkFillable
        '
        Me.chkFillable.AutoSize = True
        Me.chkFillable.Location = New System.Drawing.Point(7, 23)
        Me.chkFillable.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkFillable.Name = "chkFillable"
        Me.chkFillable.Size = New System.Drawing.Size(93, 16)
        Me.chkFillable.TabIndex = 6
        Me.chkFillable.Text = "User Fillable"
        Me.chkFillable.UseVisualStyleBackColor = True
        '
        'cmbFieldType
        '
        Me.cmbFieldType.FormattingEnabled = True
        Me.cmbFieldType.Location = New System.Drawing.Point(246, 118)
        Me.cmbFieldType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbFieldType.Name = "cmbFieldType"
        Me.cmbFieldType.Size = New System.Drawing.Size(176, 20)
        Me.cmbFieldType.TabIndex = 9
        '
        'txtFieldName
        '
        Me.txtFieldName.Location = New System.Drawing.Point(6, 118)
        Me.txtFieldName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtFieldName.Name = "txtFieldName"
        Me.txtFieldName.Size = New System.Drawing.Size(210, 20)
        Me.txtFieldName.TabIndex = 8
        '
        'btnSave
        '
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnSave.Font = New System.Drawing.Font("Arial Rounded MT Bold", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(0, 501)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(486, 53)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnField
        '
        Me.btnField.Enabled = False
        Me.btnField.Location = New System.Drawing.Point(10, 71)
        Me.btnField.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnField.Name = "btnField"
        Me.btnField.Size = New System.Drawing.Size(124, 28)
        Me.btnField.TabIndex = 3
        Me.btnField.Text = "Add Field"
        Me.btnField.UseVisualStyleBackColor = True
        '
        'btnLoadTemplate
        '
        Me.btnLoadTemplate.Location = New System.Drawing.Point(228, 33)
        Me.btnLoadTemplate.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnLoadTemplate.Name = "btnLoadTemplate"
        Me.btnLoadTemplate.Size = New System.Drawing.Size(136, 20)
        Me.btnLoadTemplate.TabIndex = 2
        Me.btnLoadTemplate.Text = "Load Template File"
        Me.btnLoadTemplate.UseVisualStyleBackColor = True
        '
        'frmNewOnlineFormTemplates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1142, 554)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "frmNewOnlineFormTemplates"
        Me.Text = "frmManageOnlineFormTemplates"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpFillable.ResumeLayout(False)
        Me.grpFillable.PerformLayout()
        CType(Me.numTabNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQuestionOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GdViewer1 As GdPicture10.GdViewer
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents btnLoadTemplate As Button
    Friend WithEvents btnPrevious As Button
    Friend WithEvents btnNext As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnField As Button
    Friend WithEvents chkFillable As CheckBox
    Friend WithEvents chkRequired As CheckBox
    Friend WithEvents txtQuestion As TextBox
    Friend WithEvents cmbFieldType As ComboBox
    Friend WithEvents txtFieldName As TextBox
    Friend WithEvents lblLoadSave As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents numQuestionOrder As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbDBColumns As ComboBox
    Friend WithEvents numTabNumber As NumericUpDown
    Friend WithEvents btnSave As Button
    Friend WithEvents grpFillable As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmbCustomFieldType As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtDefaultValue As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtTemplateName As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtOption As TextBox
End Class
