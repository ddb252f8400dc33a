<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PluginControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnQuerySearch = New System.Windows.Forms.Button()
        Me.tbxFundQuery = New System.Windows.Forms.TextBox()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.clbFields = New System.Windows.Forms.CheckedListBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.btnFieldsSelectNone = New System.Windows.Forms.Button()
        Me.btnFieldsSelectAll = New System.Windows.Forms.Button()
        Me.btnFilePath = New System.Windows.Forms.Button()
        Me.tbxExportPath = New System.Windows.Forms.TextBox()
        Me.gbExport = New System.Windows.Forms.GroupBox()
        Me.cbxColumnHeadings = New System.Windows.Forms.CheckBox()
        Me.tbxFilename = New System.Windows.Forms.TextBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.gbQuery = New System.Windows.Forms.GroupBox()
        Me.lblAltPhoneType = New System.Windows.Forms.Label()
        Me.cbxAltPhoneTypes = New System.Windows.Forms.ComboBox()
        Me.cbxIncludeOrigQuery = New System.Windows.Forms.CheckBox()
        Me.lblPhoneType = New System.Windows.Forms.Label()
        Me.cbxPhoneTypes = New System.Windows.Forms.ComboBox()
        Me.lblAddressTypes = New System.Windows.Forms.Label()
        Me.cbxAddressTypes = New System.Windows.Forms.ComboBox()
        Me.gbDelimiter = New System.Windows.Forms.GroupBox()
        Me.rdoTab = New System.Windows.Forms.RadioButton()
        Me.rdoCommaDel = New System.Windows.Forms.RadioButton()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gbExport.SuspendLayout()
        Me.gbQuery.SuspendLayout()
        Me.gbDelimiter.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(13, 13)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(276, 29)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Fund Relationship Export"
        '
        'btnQuerySearch
        '
        Me.btnQuerySearch.Location = New System.Drawing.Point(6, 24)
        Me.btnQuerySearch.Name = "btnQuerySearch"
        Me.btnQuerySearch.Size = New System.Drawing.Size(91, 23)
        Me.btnQuerySearch.TabIndex = 1
        Me.btnQuerySearch.Text = "Query Search"
        Me.btnQuerySearch.UseVisualStyleBackColor = True
        '
        'tbxFundQuery
        '
        Me.tbxFundQuery.Location = New System.Drawing.Point(103, 27)
        Me.tbxFundQuery.Name = "tbxFundQuery"
        Me.tbxFundQuery.Size = New System.Drawing.Size(195, 20)
        Me.tbxFundQuery.TabIndex = 2
        '
        'btnProcess
        '
        Me.btnProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcess.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnProcess.Location = New System.Drawing.Point(6, 144)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(95, 23)
        Me.btnProcess.TabIndex = 3
        Me.btnProcess.Text = "Run Query"
        Me.btnProcess.UseVisualStyleBackColor = False
        '
        'dgvData
        '
        Me.dgvData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvData.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvData.Location = New System.Drawing.Point(3, 3)
        Me.dgvData.MultiSelect = False
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.Size = New System.Drawing.Size(602, 494)
        Me.dgvData.TabIndex = 4
        '
        'clbFields
        '
        Me.clbFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clbFields.CheckOnClick = True
        Me.clbFields.FormattingEnabled = True
        Me.clbFields.Location = New System.Drawing.Point(2, 3)
        Me.clbFields.Name = "clbFields"
        Me.clbFields.Size = New System.Drawing.Size(160, 454)
        Me.clbFields.TabIndex = 5
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(20, 224)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnFieldsSelectNone)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnFieldsSelectAll)
        Me.SplitContainer1.Panel1.Controls.Add(Me.clbFields)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvData)
        Me.SplitContainer1.Size = New System.Drawing.Size(777, 500)
        Me.SplitContainer1.SplitterDistance = 165
        Me.SplitContainer1.TabIndex = 6
        '
        'btnFieldsSelectNone
        '
        Me.btnFieldsSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFieldsSelectNone.Location = New System.Drawing.Point(84, 474)
        Me.btnFieldsSelectNone.Name = "btnFieldsSelectNone"
        Me.btnFieldsSelectNone.Size = New System.Drawing.Size(75, 23)
        Me.btnFieldsSelectNone.TabIndex = 7
        Me.btnFieldsSelectNone.Text = "Select None"
        Me.btnFieldsSelectNone.UseVisualStyleBackColor = True
        '
        'btnFieldsSelectAll
        '
        Me.btnFieldsSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFieldsSelectAll.Location = New System.Drawing.Point(3, 474)
        Me.btnFieldsSelectAll.Name = "btnFieldsSelectAll"
        Me.btnFieldsSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnFieldsSelectAll.TabIndex = 6
        Me.btnFieldsSelectAll.Text = "Select All"
        Me.btnFieldsSelectAll.UseVisualStyleBackColor = True
        '
        'btnFilePath
        '
        Me.btnFilePath.Location = New System.Drawing.Point(6, 61)
        Me.btnFilePath.Name = "btnFilePath"
        Me.btnFilePath.Size = New System.Drawing.Size(75, 23)
        Me.btnFilePath.TabIndex = 7
        Me.btnFilePath.Text = "Export Path"
        Me.btnFilePath.UseVisualStyleBackColor = True
        '
        'tbxExportPath
        '
        Me.tbxExportPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxExportPath.Location = New System.Drawing.Point(91, 61)
        Me.tbxExportPath.Name = "tbxExportPath"
        Me.tbxExportPath.Size = New System.Drawing.Size(277, 20)
        Me.tbxExportPath.TabIndex = 8
        '
        'gbExport
        '
        Me.gbExport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbExport.Controls.Add(Me.cbxColumnHeadings)
        Me.gbExport.Controls.Add(Me.tbxFilename)
        Me.gbExport.Controls.Add(Me.btnExport)
        Me.gbExport.Controls.Add(Me.lblFilename)
        Me.gbExport.Controls.Add(Me.btnFilePath)
        Me.gbExport.Controls.Add(Me.tbxExportPath)
        Me.gbExport.Location = New System.Drawing.Point(332, 45)
        Me.gbExport.Name = "gbExport"
        Me.gbExport.Size = New System.Drawing.Size(374, 173)
        Me.gbExport.TabIndex = 9
        Me.gbExport.TabStop = False
        Me.gbExport.Text = "Export To File"
        '
        'cbxColumnHeadings
        '
        Me.cbxColumnHeadings.AutoSize = True
        Me.cbxColumnHeadings.Location = New System.Drawing.Point(91, 95)
        Me.cbxColumnHeadings.Name = "cbxColumnHeadings"
        Me.cbxColumnHeadings.Size = New System.Drawing.Size(153, 17)
        Me.cbxColumnHeadings.TabIndex = 13
        Me.cbxColumnHeadings.Text = "Include Column Headings?"
        Me.cbxColumnHeadings.UseVisualStyleBackColor = True
        '
        'tbxFilename
        '
        Me.tbxFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxFilename.Location = New System.Drawing.Point(91, 27)
        Me.tbxFilename.Name = "tbxFilename"
        Me.tbxFilename.Size = New System.Drawing.Size(150, 20)
        Me.tbxFilename.TabIndex = 10
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnExport.Location = New System.Drawing.Point(6, 144)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(95, 23)
        Me.btnExport.TabIndex = 11
        Me.btnExport.Text = "Export To File"
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'lblFilename
        '
        Me.lblFilename.AutoSize = True
        Me.lblFilename.Location = New System.Drawing.Point(8, 29)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(49, 13)
        Me.lblFilename.TabIndex = 9
        Me.lblFilename.Text = "Filename"
        '
        'gbQuery
        '
        Me.gbQuery.Controls.Add(Me.lblAltPhoneType)
        Me.gbQuery.Controls.Add(Me.cbxAltPhoneTypes)
        Me.gbQuery.Controls.Add(Me.cbxIncludeOrigQuery)
        Me.gbQuery.Controls.Add(Me.lblPhoneType)
        Me.gbQuery.Controls.Add(Me.cbxPhoneTypes)
        Me.gbQuery.Controls.Add(Me.lblAddressTypes)
        Me.gbQuery.Controls.Add(Me.btnProcess)
        Me.gbQuery.Controls.Add(Me.cbxAddressTypes)
        Me.gbQuery.Controls.Add(Me.tbxFundQuery)
        Me.gbQuery.Controls.Add(Me.btnQuerySearch)
        Me.gbQuery.Location = New System.Drawing.Point(20, 45)
        Me.gbQuery.Name = "gbQuery"
        Me.gbQuery.Size = New System.Drawing.Size(306, 173)
        Me.gbQuery.TabIndex = 12
        Me.gbQuery.TabStop = False
        Me.gbQuery.Text = "Query"
        '
        'lblAltPhoneType
        '
        Me.lblAltPhoneType.AutoSize = True
        Me.lblAltPhoneType.Location = New System.Drawing.Point(6, 123)
        Me.lblAltPhoneType.Name = "lblAltPhoneType"
        Me.lblAltPhoneType.Size = New System.Drawing.Size(83, 13)
        Me.lblAltPhoneType.TabIndex = 15
        Me.lblAltPhoneType.Text = "Alt. Phone Type"
        '
        'cbxAltPhoneTypes
        '
        Me.cbxAltPhoneTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAltPhoneTypes.FormattingEnabled = True
        Me.cbxAltPhoneTypes.Location = New System.Drawing.Point(103, 120)
        Me.cbxAltPhoneTypes.Name = "cbxAltPhoneTypes"
        Me.cbxAltPhoneTypes.Size = New System.Drawing.Size(169, 21)
        Me.cbxAltPhoneTypes.TabIndex = 14
        '
        'cbxIncludeOrigQuery
        '
        Me.cbxIncludeOrigQuery.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxIncludeOrigQuery.AutoSize = True
        Me.cbxIncludeOrigQuery.Location = New System.Drawing.Point(132, 150)
        Me.cbxIncludeOrigQuery.Name = "cbxIncludeOrigQuery"
        Me.cbxIncludeOrigQuery.Size = New System.Drawing.Size(166, 17)
        Me.cbxIncludeOrigQuery.TabIndex = 13
        Me.cbxIncludeOrigQuery.Text = "Include Original Query Fields?"
        Me.cbxIncludeOrigQuery.UseVisualStyleBackColor = True
        '
        'lblPhoneType
        '
        Me.lblPhoneType.AutoSize = True
        Me.lblPhoneType.Location = New System.Drawing.Point(6, 94)
        Me.lblPhoneType.Name = "lblPhoneType"
        Me.lblPhoneType.Size = New System.Drawing.Size(65, 13)
        Me.lblPhoneType.TabIndex = 6
        Me.lblPhoneType.Text = "Phone Type"
        '
        'cbxPhoneTypes
        '
        Me.cbxPhoneTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPhoneTypes.FormattingEnabled = True
        Me.cbxPhoneTypes.Location = New System.Drawing.Point(103, 91)
        Me.cbxPhoneTypes.Name = "cbxPhoneTypes"
        Me.cbxPhoneTypes.Size = New System.Drawing.Size(169, 21)
        Me.cbxPhoneTypes.TabIndex = 5
        '
        'lblAddressTypes
        '
        Me.lblAddressTypes.AutoSize = True
        Me.lblAddressTypes.Location = New System.Drawing.Point(6, 63)
        Me.lblAddressTypes.Name = "lblAddressTypes"
        Me.lblAddressTypes.Size = New System.Drawing.Size(72, 13)
        Me.lblAddressTypes.TabIndex = 4
        Me.lblAddressTypes.Text = "Address Type"
        '
        'cbxAddressTypes
        '
        Me.cbxAddressTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxAddressTypes.FormattingEnabled = True
        Me.cbxAddressTypes.Location = New System.Drawing.Point(103, 60)
        Me.cbxAddressTypes.Name = "cbxAddressTypes"
        Me.cbxAddressTypes.Size = New System.Drawing.Size(169, 21)
        Me.cbxAddressTypes.TabIndex = 3
        '
        'gbDelimiter
        '
        Me.gbDelimiter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDelimiter.Controls.Add(Me.rdoTab)
        Me.gbDelimiter.Controls.Add(Me.rdoCommaDel)
        Me.gbDelimiter.Location = New System.Drawing.Point(712, 45)
        Me.gbDelimiter.Name = "gbDelimiter"
        Me.gbDelimiter.Size = New System.Drawing.Size(82, 173)
        Me.gbDelimiter.TabIndex = 13
        Me.gbDelimiter.TabStop = False
        Me.gbDelimiter.Text = "Delimiter"
        '
        'rdoTab
        '
        Me.rdoTab.AutoSize = True
        Me.rdoTab.Location = New System.Drawing.Point(7, 44)
        Me.rdoTab.Name = "rdoTab"
        Me.rdoTab.Size = New System.Drawing.Size(44, 17)
        Me.rdoTab.TabIndex = 1
        Me.rdoTab.Text = "Tab"
        Me.rdoTab.UseVisualStyleBackColor = True
        '
        'rdoCommaDel
        '
        Me.rdoCommaDel.AutoSize = True
        Me.rdoCommaDel.Checked = True
        Me.rdoCommaDel.Location = New System.Drawing.Point(7, 20)
        Me.rdoCommaDel.Name = "rdoCommaDel"
        Me.rdoCommaDel.Size = New System.Drawing.Size(60, 17)
        Me.rdoCommaDel.TabIndex = 0
        Me.rdoCommaDel.TabStop = True
        Me.rdoCommaDel.Text = "Comma"
        Me.rdoCommaDel.UseVisualStyleBackColor = True
        '
        'PluginControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbDelimiter)
        Me.Controls.Add(Me.gbQuery)
        Me.Controls.Add(Me.gbExport)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.lblTitle)
        Me.MinimumSize = New System.Drawing.Size(800, 0)
        Me.Name = "PluginControl"
        Me.Size = New System.Drawing.Size(800, 745)
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.gbExport.ResumeLayout(False)
        Me.gbExport.PerformLayout()
        Me.gbQuery.ResumeLayout(False)
        Me.gbQuery.PerformLayout()
        Me.gbDelimiter.ResumeLayout(False)
        Me.gbDelimiter.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As Label
    Friend WithEvents btnQuerySearch As Button
    Friend WithEvents tbxFundQuery As TextBox
    Friend WithEvents btnProcess As Button
    Friend WithEvents dgvData As DataGridView
    Friend WithEvents clbFields As CheckedListBox
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents btnFilePath As Button
    Friend WithEvents tbxExportPath As TextBox
    Friend WithEvents gbExport As GroupBox
    Friend WithEvents btnExport As Button
    Friend WithEvents tbxFilename As TextBox
    Friend WithEvents lblFilename As Label
    Friend WithEvents gbQuery As GroupBox
    Friend WithEvents btnFieldsSelectNone As Button
    Friend WithEvents btnFieldsSelectAll As Button
    Friend WithEvents lblAddressTypes As Label
    Friend WithEvents cbxAddressTypes As ComboBox
    Friend WithEvents cbxColumnHeadings As CheckBox
    Friend WithEvents gbDelimiter As GroupBox
    Friend WithEvents rdoCommaDel As RadioButton
    Friend WithEvents rdoTab As RadioButton
    Friend WithEvents lblPhoneType As Label
    Friend WithEvents cbxPhoneTypes As ComboBox
    Friend WithEvents cbxIncludeOrigQuery As CheckBox
    Friend WithEvents lblAltPhoneType As Label
    Friend WithEvents cbxAltPhoneTypes As ComboBox
End Class
