<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnStartSearch = New System.Windows.Forms.Button()
        Me.chkUseSpatialSearch = New System.Windows.Forms.CheckBox()
        Me.lblSpatialSelect = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.dgvSearchResults = New System.Windows.Forms.DataGridView()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CataName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GeomType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblNumberResults = New System.Windows.Forms.Label()
        Me.cmdViewMetadata = New System.Windows.Forms.Button()
        Me.cmdAddToMAp = New System.Windows.Forms.Button()
        Me.lblPlace = New System.Windows.Forms.Label()
        Me.txtKeywords = New System.Windows.Forms.TextBox()
        Me.cboSeachAnyAll = New System.Windows.Forms.ComboBox()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.lblWhat = New System.Windows.Forms.Label()
        Me.cboSearchAnyAllPlace = New System.Windows.Forms.ComboBox()
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnStartSearch
        '
        Me.btnStartSearch.Location = New System.Drawing.Point(357, 98)
        Me.btnStartSearch.Name = "btnStartSearch"
        Me.btnStartSearch.Size = New System.Drawing.Size(125, 23)
        Me.btnStartSearch.TabIndex = 4
        Me.btnStartSearch.Text = "Start Search"
        Me.btnStartSearch.UseVisualStyleBackColor = True
        '
        'chkUseSpatialSearch
        '
        Me.chkUseSpatialSearch.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseSpatialSearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseSpatialSearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseSpatialSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseSpatialSearch.Location = New System.Drawing.Point(322, 39)
        Me.chkUseSpatialSearch.Name = "chkUseSpatialSearch"
        Me.chkUseSpatialSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseSpatialSearch.Size = New System.Drawing.Size(17, 25)
        Me.chkUseSpatialSearch.TabIndex = 3
        Me.chkUseSpatialSearch.UseVisualStyleBackColor = False
        '
        'lblSpatialSelect
        '
        Me.lblSpatialSelect.BackColor = System.Drawing.SystemColors.Control
        Me.lblSpatialSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpatialSelect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpatialSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSpatialSelect.Location = New System.Drawing.Point(354, 31)
        Me.lblSpatialSelect.Name = "lblSpatialSelect"
        Me.lblSpatialSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpatialSelect.Size = New System.Drawing.Size(226, 57)
        Me.lblSpatialSelect.TabIndex = 15
        Me.lblSpatialSelect.Text = "Check this box to limit your search results to the area in your ArcMap window.  C" & _
    "hecking this box with no search terms will result  in a spatial search with no k" & _
    "eyword search."
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(608, 71)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 6
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(608, 31)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "Close Form"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'dgvSearchResults
        '
        Me.dgvSearchResults.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.dgvSearchResults.AllowUserToAddRows = False
        Me.dgvSearchResults.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchResults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSearchResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSearchResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Title, Me.CataName, Me.GeomType, Me.ID})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSearchResults.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSearchResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgvSearchResults.Location = New System.Drawing.Point(12, 208)
        Me.dgvSearchResults.Name = "dgvSearchResults"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSearchResults.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvSearchResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSearchResults.Size = New System.Drawing.Size(704, 100)
        Me.dgvSearchResults.TabIndex = 21
        Me.dgvSearchResults.TabStop = False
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
        'ID
        '
        Me.ID.HeaderText = "ID-Invisible"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'lblNumberResults
        '
        Me.lblNumberResults.AutoSize = True
        Me.lblNumberResults.Location = New System.Drawing.Point(12, 192)
        Me.lblNumberResults.Name = "lblNumberResults"
        Me.lblNumberResults.Size = New System.Drawing.Size(89, 13)
        Me.lblNumberResults.TabIndex = 26
        Me.lblNumberResults.Text = "Number of results"
        '
        'cmdViewMetadata
        '
        Me.cmdViewMetadata.BackColor = System.Drawing.SystemColors.Control
        Me.cmdViewMetadata.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdViewMetadata.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdViewMetadata.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdViewMetadata.Location = New System.Drawing.Point(360, 169)
        Me.cmdViewMetadata.Name = "cmdViewMetadata"
        Me.cmdViewMetadata.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdViewMetadata.Size = New System.Drawing.Size(200, 25)
        Me.cmdViewMetadata.TabIndex = 28
        Me.cmdViewMetadata.Text = "&View Metadata of Selected Layer(s)"
        Me.cmdViewMetadata.UseVisualStyleBackColor = False
        '
        'cmdAddToMAp
        '
        Me.cmdAddToMAp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddToMAp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddToMAp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddToMAp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddToMAp.Location = New System.Drawing.Point(145, 169)
        Me.cmdAddToMAp.Name = "cmdAddToMAp"
        Me.cmdAddToMAp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddToMAp.Size = New System.Drawing.Size(200, 25)
        Me.cmdAddToMAp.TabIndex = 27
        Me.cmdAddToMAp.Text = "&Add Selected Layer(s) to Map"
        Me.cmdAddToMAp.UseVisualStyleBackColor = False
        '
        'lblPlace
        '
        Me.lblPlace.AutoSize = True
        Me.lblPlace.Location = New System.Drawing.Point(38, 36)
        Me.lblPlace.Name = "lblPlace"
        Me.lblPlace.Size = New System.Drawing.Size(34, 13)
        Me.lblPlace.TabIndex = 19
        Me.lblPlace.Text = "Place"
        '
        'txtKeywords
        '
        Me.txtKeywords.AcceptsReturn = True
        Me.txtKeywords.AcceptsTab = True
        Me.txtKeywords.Location = New System.Drawing.Point(96, 99)
        Me.txtKeywords.Name = "txtKeywords"
        Me.txtKeywords.Size = New System.Drawing.Size(184, 20)
        Me.txtKeywords.TabIndex = 1
        '
        'cboSeachAnyAll
        '
        Me.cboSeachAnyAll.BackColor = System.Drawing.SystemColors.Window
        Me.cboSeachAnyAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSeachAnyAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSeachAnyAll.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSeachAnyAll.Items.AddRange(New Object() {"All of these terms", "Any of these terms"})
        Me.cboSeachAnyAll.Location = New System.Drawing.Point(96, 124)
        Me.cboSeachAnyAll.Name = "cboSeachAnyAll"
        Me.cboSeachAnyAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSeachAnyAll.Size = New System.Drawing.Size(121, 22)
        Me.cboSeachAnyAll.TabIndex = 2
        Me.cboSeachAnyAll.Text = "All of these terms"
        '
        'txtPlace
        '
        Me.txtPlace.AcceptsTab = True
        Me.txtPlace.Location = New System.Drawing.Point(96, 36)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(184, 20)
        Me.txtPlace.TabIndex = 0
        '
        'lblWhat
        '
        Me.lblWhat.AutoSize = True
        Me.lblWhat.Location = New System.Drawing.Point(35, 102)
        Me.lblWhat.Name = "lblWhat"
        Me.lblWhat.Size = New System.Drawing.Size(53, 13)
        Me.lblWhat.TabIndex = 25
        Me.lblWhat.Text = "Keywords"
        '
        'cboSearchAnyAllPlace
        '
        Me.cboSearchAnyAllPlace.BackColor = System.Drawing.SystemColors.Window
        Me.cboSearchAnyAllPlace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearchAnyAllPlace.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchAnyAllPlace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearchAnyAllPlace.Items.AddRange(New Object() {"All of these terms", "Any of these terms"})
        Me.cboSearchAnyAllPlace.Location = New System.Drawing.Point(96, 60)
        Me.cboSearchAnyAllPlace.Name = "cboSearchAnyAllPlace"
        Me.cboSearchAnyAllPlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearchAnyAllPlace.Size = New System.Drawing.Size(121, 22)
        Me.cboSearchAnyAllPlace.TabIndex = 29
        Me.cboSearchAnyAllPlace.Text = "All of these terms"
        '
        'SearchForm
        '
        Me.AcceptButton = Me.btnStartSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 329)
        Me.Controls.Add(Me.cboSearchAnyAllPlace)
        Me.Controls.Add(Me.cmdViewMetadata)
        Me.Controls.Add(Me.cmdAddToMAp)
        Me.Controls.Add(Me.lblNumberResults)
        Me.Controls.Add(Me.dgvSearchResults)
        Me.Controls.Add(Me.txtPlace)
        Me.Controls.Add(Me.lblPlace)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.chkUseSpatialSearch)
        Me.Controls.Add(Me.lblSpatialSelect)
        Me.Controls.Add(Me.cboSeachAnyAll)
        Me.Controls.Add(Me.btnStartSearch)
        Me.Controls.Add(Me.txtKeywords)
        Me.Controls.Add(Me.lblWhat)
        Me.Name = "SearchForm"
        Me.Text = "Pelsalia Geodata Repository Search Tool - Search For Geospatial Data"
        CType(Me.dgvSearchResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnStartSearch As System.Windows.Forms.Button
    Public WithEvents chkUseSpatialSearch As System.Windows.Forms.CheckBox
    Public WithEvents lblSpatialSelect As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents dgvSearchResults As System.Windows.Forms.DataGridView
    Friend WithEvents lblNumberResults As System.Windows.Forms.Label
    Public WithEvents cmdViewMetadata As System.Windows.Forms.Button
    Public WithEvents cmdAddToMAp As System.Windows.Forms.Button
    Friend WithEvents lblPlace As System.Windows.Forms.Label
    Friend WithEvents txtKeywords As System.Windows.Forms.TextBox
    Public WithEvents cboSeachAnyAll As System.Windows.Forms.ComboBox
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents lblWhat As System.Windows.Forms.Label
    Public WithEvents cboSearchAnyAllPlace As System.Windows.Forms.ComboBox
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CataName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GeomType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
