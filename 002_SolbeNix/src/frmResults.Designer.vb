<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmResults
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
	Public WithEvents cmdSpatialSearch As System.Windows.Forms.Button
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdSearchAgain As System.Windows.Forms.Button
	Public WithEvents cmdViewMetadata As System.Windows.Forms.Button
	Public WithEvents cmdAddToMAp As System.Windows.Forms.Button
	Public WithEvents txtLayerCount As System.Windows.Forms.Label
	Public WithEvents lblSearchResultsHeader As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSpatialSearch = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdSearchAgain = New System.Windows.Forms.Button
        Me.cmdViewMetadata = New System.Windows.Forms.Button
        Me.cmdAddToMAp = New System.Windows.Forms.Button
        Me.txtLayerCount = New System.Windows.Forms.Label
        Me.lblSearchResultsHeader = New System.Windows.Forms.Label
        Me.dgvSearchResults = New System.Windows.Forms.DataGridView
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CataName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GeomType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Size = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSpatialSearch
        '
        Me.cmdSpatialSearch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSpatialSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSpatialSearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSpatialSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpatialSearch.Location = New System.Drawing.Point(548, 232)
        Me.cmdSpatialSearch.Name = "cmdSpatialSearch"
        Me.cmdSpatialSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSpatialSearch.Size = New System.Drawing.Size(161, 25)
        Me.cmdSpatialSearch.TabIndex = 8
        Me.cmdSpatialSearch.Text = "Search &Map Area"
        Me.cmdSpatialSearch.UseVisualStyleBackColor = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(544, 16)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 5
        Me.cmdHelp.Text = "&Help"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(440, 16)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(89, 25)
        Me.cmdExit.TabIndex = 4
        Me.cmdExit.Text = "&Exit"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdSearchAgain
        '
        Me.cmdSearchAgain.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSearchAgain.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSearchAgain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearchAgain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSearchAgain.Location = New System.Drawing.Point(372, 232)
        Me.cmdSearchAgain.Name = "cmdSearchAgain"
        Me.cmdSearchAgain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSearchAgain.Size = New System.Drawing.Size(161, 25)
        Me.cmdSearchAgain.TabIndex = 3
        Me.cmdSearchAgain.Text = "&Search Metadata"
        Me.cmdSearchAgain.UseVisualStyleBackColor = False
        '
        'cmdViewMetadata
        '
        Me.cmdViewMetadata.BackColor = System.Drawing.SystemColors.Control
        Me.cmdViewMetadata.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdViewMetadata.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdViewMetadata.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdViewMetadata.Location = New System.Drawing.Point(196, 232)
        Me.cmdViewMetadata.Name = "cmdViewMetadata"
        Me.cmdViewMetadata.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdViewMetadata.Size = New System.Drawing.Size(161, 25)
        Me.cmdViewMetadata.TabIndex = 2
        Me.cmdViewMetadata.Text = "&View Metadata"
        Me.cmdViewMetadata.UseVisualStyleBackColor = False
        '
        'cmdAddToMAp
        '
        Me.cmdAddToMAp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddToMAp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddToMAp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddToMAp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddToMAp.Location = New System.Drawing.Point(16, 232)
        Me.cmdAddToMAp.Name = "cmdAddToMAp"
        Me.cmdAddToMAp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddToMAp.Size = New System.Drawing.Size(165, 25)
        Me.cmdAddToMAp.TabIndex = 1
        Me.cmdAddToMAp.Text = "&Add Selected Layer(s) to Map"
        Me.cmdAddToMAp.UseVisualStyleBackColor = False
        '
        'txtLayerCount
        '
        Me.txtLayerCount.BackColor = System.Drawing.SystemColors.Control
        Me.txtLayerCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtLayerCount.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLayerCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLayerCount.Location = New System.Drawing.Point(208, 24)
        Me.txtLayerCount.Name = "txtLayerCount"
        Me.txtLayerCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerCount.Size = New System.Drawing.Size(185, 17)
        Me.txtLayerCount.TabIndex = 7
        Me.txtLayerCount.Text = "Label1"
        '
        'lblSearchResultsHeader
        '
        Me.lblSearchResultsHeader.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResultsHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResultsHeader.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResultsHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResultsHeader.Location = New System.Drawing.Point(16, 24)
        Me.lblSearchResultsHeader.Name = "lblSearchResultsHeader"
        Me.lblSearchResultsHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResultsHeader.Size = New System.Drawing.Size(185, 17)
        Me.lblSearchResultsHeader.TabIndex = 0
        Me.lblSearchResultsHeader.Text = "Search Results / Add Data to Map"
        '
        'dgvSearchResults
        '
        Me.dgvSearchResults.AllowUserToAddRows = False
        Me.dgvSearchResults.AllowUserToDeleteRows = False
        Me.dgvSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Title, Me.CataName, Me.GeomType, Me.Size})
        Me.dgvSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgvSearchResults.Location = New System.Drawing.Point(16, 55)
        Me.dgvSearchResults.Name = "dgvSearchResults"
        Me.dgvSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchResults.Size = New System.Drawing.Size(704, 161)
        Me.dgvSearchResults.TabIndex = 9
        '
        'Title
        '
        Me.Title.HeaderText = "Title"
        Me.Title.MaxInputLength = 100
        Me.Title.Name = "Title"
        Me.Title.Width = 250
        '
        'CataName
        '
        Me.CataName.HeaderText = "Catalog Name"
        Me.CataName.MaxInputLength = 30
        Me.CataName.Name = "CataName"
        Me.CataName.Width = 175
        '
        'GeomType
        '
        Me.GeomType.HeaderText = "GeometryType"
        Me.GeomType.MaxInputLength = 20
        Me.GeomType.Name = "GeomType"
        Me.GeomType.Width = 120
        '
        'Size
        '
        Me.Size.HeaderText = "Layer Size (MB)"
        Me.Size.MaxInputLength = 5
        Me.Size.Name = "Size"
        Me.Size.Width = 140
        '
        'frmResults
        '
        Me.AcceptButton = Me.cmdAddToMAp
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdExit
        Me.ClientSize = New System.Drawing.Size(744, 272)
        Me.Controls.Add(Me.dgvSearchResults)
        Me.Controls.Add(Me.cmdSpatialSearch)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdSearchAgain)
        Me.Controls.Add(Me.cmdViewMetadata)
        Me.Controls.Add(Me.cmdAddToMAp)
        Me.Controls.Add(Me.txtLayerCount)
        Me.Controls.Add(Me.lblSearchResultsHeader)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(49, 183)
        Me.MaximizeBox = False
        Me.Name = "frmResults"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Pelsalia Geospatial Data Repository Search Results / Add Data to Map"
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CataName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GeomType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Size As System.Windows.Forms.DataGridViewTextBoxColumn
#End Region
End Class
