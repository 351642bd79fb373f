<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBasic
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkUseGeometryToo As System.Windows.Forms.CheckBox
	Public WithEvents cboPublisherChoices As System.Windows.Forms.ComboBox
	Public WithEvents cboGeometryChoices As System.Windows.Forms.ComboBox
	Public WithEvents cboSeachAnyAll As System.Windows.Forms.ComboBox
	Public WithEvents chkUseSpatialSearch As System.Windows.Forms.CheckBox
	Public WithEvents btnExit As System.Windows.Forms.Button
	Public WithEvents btnHelp As System.Windows.Forms.Button
	Public WithEvents btnAdvancedSearch As System.Windows.Forms.Button
	Public WithEvents btnBrowse As System.Windows.Forms.Button
	Public WithEvents btnSearch As System.Windows.Forms.Button
	Public WithEvents txtSearchText As System.Windows.Forms.TextBox
	Public WithEvents cboSearchType As System.Windows.Forms.ComboBox
	Public WithEvents lblUseGeometryToo As System.Windows.Forms.Label
	Public WithEvents lblSpatialSelect As System.Windows.Forms.Label
	Public WithEvents lblDescription As System.Windows.Forms.Label
	Public WithEvents lblExample As System.Windows.Forms.Label
	Public WithEvents lblSearchFor As System.Windows.Forms.Label
	Public WithEvents lblSearchType As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.btnAdvancedSearch = New System.Windows.Forms.Button()
    Me.btnBrowse = New System.Windows.Forms.Button()
    Me.btnSearch = New System.Windows.Forms.Button()
    Me.chkUseGeometryToo = New System.Windows.Forms.CheckBox()
    Me.cboPublisherChoices = New System.Windows.Forms.ComboBox()
    Me.cboGeometryChoices = New System.Windows.Forms.ComboBox()
    Me.cboSeachAnyAll = New System.Windows.Forms.ComboBox()
    Me.chkUseSpatialSearch = New System.Windows.Forms.CheckBox()
    Me.btnExit = New System.Windows.Forms.Button()
    Me.btnHelp = New System.Windows.Forms.Button()
    Me.txtSearchText = New System.Windows.Forms.TextBox()
    Me.cboSearchType = New System.Windows.Forms.ComboBox()
    Me.lblUseGeometryToo = New System.Windows.Forms.Label()
    Me.lblSpatialSelect = New System.Windows.Forms.Label()
    Me.lblDescription = New System.Windows.Forms.Label()
    Me.lblExample = New System.Windows.Forms.Label()
    Me.lblSearchFor = New System.Windows.Forms.Label()
    Me.lblSearchType = New System.Windows.Forms.Label()
    Me.SuspendLayout()
    '
    'btnAdvancedSearch
    '
    Me.btnAdvancedSearch.BackColor = System.Drawing.SystemColors.Control
    Me.btnAdvancedSearch.Cursor = System.Windows.Forms.Cursors.Default
    Me.btnAdvancedSearch.Enabled = False
    Me.btnAdvancedSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnAdvancedSearch.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnAdvancedSearch.Location = New System.Drawing.Point(16, 224)
    Me.btnAdvancedSearch.Name = "btnAdvancedSearch"
    Me.btnAdvancedSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btnAdvancedSearch.Size = New System.Drawing.Size(177, 25)
    Me.btnAdvancedSearch.TabIndex = 6
    Me.btnAdvancedSearch.Text = "&Advanced Search"
    Me.ToolTip1.SetToolTip(Me.btnAdvancedSearch, "Open the Advanced Search form")
    Me.btnAdvancedSearch.UseVisualStyleBackColor = False
    Me.btnAdvancedSearch.Visible = False
    '
    'btnBrowse
    '
    Me.btnBrowse.BackColor = System.Drawing.SystemColors.Control
    Me.btnBrowse.Cursor = System.Windows.Forms.Cursors.Default
    Me.btnBrowse.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnBrowse.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnBrowse.Location = New System.Drawing.Point(16, 112)
    Me.btnBrowse.Name = "btnBrowse"
    Me.btnBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btnBrowse.Size = New System.Drawing.Size(177, 25)
    Me.btnBrowse.TabIndex = 5
    Me.btnBrowse.Text = "&Browse All Data"
    Me.ToolTip1.SetToolTip(Me.btnBrowse, "Returns a list of all data in the repository")
    Me.btnBrowse.UseVisualStyleBackColor = False
    '
    'btnSearch
    '
    Me.btnSearch.BackColor = System.Drawing.SystemColors.Control
    Me.btnSearch.Cursor = System.Windows.Forms.Cursors.Default
    Me.btnSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnSearch.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnSearch.Location = New System.Drawing.Point(736, 48)
    Me.btnSearch.Name = "btnSearch"
    Me.btnSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btnSearch.Size = New System.Drawing.Size(105, 25)
    Me.btnSearch.TabIndex = 4
    Me.btnSearch.Text = "&Search"
    Me.ToolTip1.SetToolTip(Me.btnSearch, "Search using the current parameters")
    Me.btnSearch.UseVisualStyleBackColor = False
    '
    'chkUseGeometryToo
    '
    Me.chkUseGeometryToo.BackColor = System.Drawing.SystemColors.Control
    Me.chkUseGeometryToo.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkUseGeometryToo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkUseGeometryToo.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkUseGeometryToo.Location = New System.Drawing.Point(560, 112)
    Me.chkUseGeometryToo.Name = "chkUseGeometryToo"
    Me.chkUseGeometryToo.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkUseGeometryToo.Size = New System.Drawing.Size(17, 17)
    Me.chkUseGeometryToo.TabIndex = 16
    Me.chkUseGeometryToo.UseVisualStyleBackColor = False
    '
    'cboPublisherChoices
    '
    Me.cboPublisherChoices.BackColor = System.Drawing.SystemColors.Window
    Me.cboPublisherChoices.Cursor = System.Windows.Forms.Cursors.Default
    Me.cboPublisherChoices.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboPublisherChoices.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cboPublisherChoices.Location = New System.Drawing.Point(176, 48)
    Me.cboPublisherChoices.Name = "cboPublisherChoices"
    Me.cboPublisherChoices.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cboPublisherChoices.Size = New System.Drawing.Size(361, 22)
    Me.cboPublisherChoices.TabIndex = 15
    Me.cboPublisherChoices.Text = "use the dropdown list to select a publisher"
    '
    'cboGeometryChoices
    '
    Me.cboGeometryChoices.BackColor = System.Drawing.SystemColors.Window
    Me.cboGeometryChoices.Cursor = System.Windows.Forms.Cursors.Default
    Me.cboGeometryChoices.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboGeometryChoices.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cboGeometryChoices.Items.AddRange(New Object() {"point", "line", "polygon", "raster"})
    Me.cboGeometryChoices.Location = New System.Drawing.Point(592, 142)
    Me.cboGeometryChoices.Name = "cboGeometryChoices"
    Me.cboGeometryChoices.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cboGeometryChoices.Size = New System.Drawing.Size(137, 22)
    Me.cboGeometryChoices.TabIndex = 14
    Me.cboGeometryChoices.Text = "point"
    '
    'cboSeachAnyAll
    '
    Me.cboSeachAnyAll.BackColor = System.Drawing.SystemColors.Window
    Me.cboSeachAnyAll.Cursor = System.Windows.Forms.Cursors.Default
    Me.cboSeachAnyAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboSeachAnyAll.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cboSeachAnyAll.Items.AddRange(New Object() {"All of these terms", "Any of these terms"})
    Me.cboSeachAnyAll.Location = New System.Drawing.Point(416, 48)
    Me.cboSeachAnyAll.Name = "cboSeachAnyAll"
    Me.cboSeachAnyAll.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cboSeachAnyAll.Size = New System.Drawing.Size(121, 22)
    Me.cboSeachAnyAll.TabIndex = 2
    Me.cboSeachAnyAll.Text = "All of these terms"
    '
    'chkUseSpatialSearch
    '
    Me.chkUseSpatialSearch.BackColor = System.Drawing.SystemColors.Control
    Me.chkUseSpatialSearch.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkUseSpatialSearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkUseSpatialSearch.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkUseSpatialSearch.Location = New System.Drawing.Point(560, 48)
    Me.chkUseSpatialSearch.Name = "chkUseSpatialSearch"
    Me.chkUseSpatialSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkUseSpatialSearch.Size = New System.Drawing.Size(17, 25)
    Me.chkUseSpatialSearch.TabIndex = 3
    Me.chkUseSpatialSearch.UseVisualStyleBackColor = False
    '
    'btnExit
    '
    Me.btnExit.BackColor = System.Drawing.SystemColors.Control
    Me.btnExit.Cursor = System.Windows.Forms.Cursors.Default
    Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnExit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnExit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnExit.Location = New System.Drawing.Point(256, 112)
    Me.btnExit.Name = "btnExit"
    Me.btnExit.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btnExit.Size = New System.Drawing.Size(113, 25)
    Me.btnExit.TabIndex = 7
    Me.btnExit.Text = "&Exit"
    Me.btnExit.UseVisualStyleBackColor = False
    '
    'btnHelp
    '
    Me.btnHelp.BackColor = System.Drawing.SystemColors.Control
    Me.btnHelp.Cursor = System.Windows.Forms.Cursors.Default
    Me.btnHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnHelp.Location = New System.Drawing.Point(424, 112)
    Me.btnHelp.Name = "btnHelp"
    Me.btnHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btnHelp.Size = New System.Drawing.Size(105, 25)
    Me.btnHelp.TabIndex = 8
    Me.btnHelp.Text = "&Help"
    Me.btnHelp.UseVisualStyleBackColor = False
    '
    'txtSearchText
    '
    Me.txtSearchText.AcceptsReturn = True
    Me.txtSearchText.BackColor = System.Drawing.SystemColors.Window
    Me.txtSearchText.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtSearchText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtSearchText.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtSearchText.Location = New System.Drawing.Point(176, 48)
    Me.txtSearchText.MaxLength = 0
    Me.txtSearchText.Name = "txtSearchText"
    Me.txtSearchText.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtSearchText.Size = New System.Drawing.Size(217, 20)
    Me.txtSearchText.TabIndex = 1
    '
    'cboSearchType
    '
    Me.cboSearchType.BackColor = System.Drawing.SystemColors.Window
    Me.cboSearchType.Cursor = System.Windows.Forms.Cursors.Default
    Me.cboSearchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboSearchType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboSearchType.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cboSearchType.Items.AddRange(New Object() {"Keyword", "Title", "Catalog Name", "Publisher", "Geometry", "Publication Year", "Content Year"})
    Me.cboSearchType.Location = New System.Drawing.Point(16, 48)
    Me.cboSearchType.Name = "cboSearchType"
    Me.cboSearchType.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cboSearchType.Size = New System.Drawing.Size(153, 22)
    Me.cboSearchType.TabIndex = 9
    '
    'lblUseGeometryToo
    '
    Me.lblUseGeometryToo.BackColor = System.Drawing.SystemColors.Control
    Me.lblUseGeometryToo.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblUseGeometryToo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblUseGeometryToo.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblUseGeometryToo.Location = New System.Drawing.Point(592, 112)
    Me.lblUseGeometryToo.Name = "lblUseGeometryToo"
    Me.lblUseGeometryToo.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblUseGeometryToo.Size = New System.Drawing.Size(241, 33)
    Me.lblUseGeometryToo.TabIndex = 17
    Me.lblUseGeometryToo.Text = "Check this box to limit search to selected geometry"
    '
    'lblSpatialSelect
    '
    Me.lblSpatialSelect.BackColor = System.Drawing.SystemColors.Control
    Me.lblSpatialSelect.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblSpatialSelect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSpatialSelect.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblSpatialSelect.Location = New System.Drawing.Point(592, 40)
    Me.lblSpatialSelect.Name = "lblSpatialSelect"
    Me.lblSpatialSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblSpatialSelect.Size = New System.Drawing.Size(113, 57)
    Me.lblSpatialSelect.TabIndex = 13
    Me.lblSpatialSelect.Text = "Check this box to limit your search results to the area in your ArcMap window"
    '
    'lblDescription
    '
    Me.lblDescription.BackColor = System.Drawing.SystemColors.Control
    Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblDescription.Location = New System.Drawing.Point(16, 8)
    Me.lblDescription.Name = "lblDescription"
    Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblDescription.Size = New System.Drawing.Size(505, 17)
    Me.lblDescription.TabIndex = 0
    Me.lblDescription.Text = "Use the Metadata Search to find data in the Geodata Repository"
    Me.lblDescription.Visible = False
    '
    'lblExample
    '
    Me.lblExample.BackColor = System.Drawing.SystemColors.Control
    Me.lblExample.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblExample.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblExample.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblExample.Location = New System.Drawing.Point(184, 72)
    Me.lblExample.Name = "lblExample"
    Me.lblExample.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblExample.Size = New System.Drawing.Size(345, 17)
    Me.lblExample.TabIndex = 12
    Me.lblExample.Text = "Example : Massachusetts or Mass*"
    '
    'lblSearchFor
    '
    Me.lblSearchFor.BackColor = System.Drawing.SystemColors.Control
    Me.lblSearchFor.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblSearchFor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSearchFor.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblSearchFor.Location = New System.Drawing.Point(176, 32)
    Me.lblSearchFor.Name = "lblSearchFor"
    Me.lblSearchFor.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblSearchFor.Size = New System.Drawing.Size(345, 17)
    Me.lblSearchFor.TabIndex = 11
    Me.lblSearchFor.Text = "Search For:"
    '
    'lblSearchType
    '
    Me.lblSearchType.BackColor = System.Drawing.SystemColors.Control
    Me.lblSearchType.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblSearchType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSearchType.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblSearchType.Location = New System.Drawing.Point(16, 32)
    Me.lblSearchType.Name = "lblSearchType"
    Me.lblSearchType.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblSearchType.Size = New System.Drawing.Size(161, 17)
    Me.lblSearchType.TabIndex = 10
    Me.lblSearchType.Text = "Search Type:"
    '
    'FrmBasic
    '
    Me.AcceptButton = Me.btnSearch
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.CancelButton = Me.btnExit
    Me.ClientSize = New System.Drawing.Size(855, 190)
    Me.Controls.Add(Me.chkUseGeometryToo)
    Me.Controls.Add(Me.cboGeometryChoices)
    Me.Controls.Add(Me.cboSeachAnyAll)
    Me.Controls.Add(Me.chkUseSpatialSearch)
    Me.Controls.Add(Me.btnExit)
    Me.Controls.Add(Me.btnHelp)
    Me.Controls.Add(Me.btnAdvancedSearch)
    Me.Controls.Add(Me.btnBrowse)
    Me.Controls.Add(Me.btnSearch)
    Me.Controls.Add(Me.txtSearchText)
    Me.Controls.Add(Me.cboSearchType)
    Me.Controls.Add(Me.lblUseGeometryToo)
    Me.Controls.Add(Me.lblSpatialSelect)
    Me.Controls.Add(Me.lblDescription)
    Me.Controls.Add(Me.lblExample)
    Me.Controls.Add(Me.lblSearchFor)
    Me.Controls.Add(Me.lblSearchType)
    Me.Controls.Add(Me.cboPublisherChoices)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Location = New System.Drawing.Point(243, 338)
    Me.MaximizeBox = False
    Me.Name = "FrmBasic"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Pelsalia Geodata Repository Search Tool - Search Metadata"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
#End Region 
End Class
