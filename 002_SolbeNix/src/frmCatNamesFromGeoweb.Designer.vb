<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCatNamesFromGeoweb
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
	Public WithEvents cmdAddLayers As System.Windows.Forms.Button
	Public WithEvents txtPastedCatalogNames As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCatNamesFromGeoweb))
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdAddLayers = New System.Windows.Forms.Button
		Me.txtPastedCatalogNames = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		ToolTip1.Active = True
		Me.Text = "Add layers found in Geoweb"
		Me.ClientSize = New System.Drawing.Size(618, 141)
		Me.Location = New System.Drawing.Point(4, 30)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.MaximizeBox = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmCatNamesFromGeoweb"
		Me.cmdAddLayers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdAddLayers.Text = "Add Layers"
		Me.AcceptButton = Me.cmdAddLayers
		Me.cmdAddLayers.Size = New System.Drawing.Size(97, 33)
		Me.cmdAddLayers.Location = New System.Drawing.Point(496, 88)
		Me.cmdAddLayers.TabIndex = 2
		Me.cmdAddLayers.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAddLayers.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAddLayers.CausesValidation = True
		Me.cmdAddLayers.Enabled = True
		Me.cmdAddLayers.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAddLayers.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAddLayers.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAddLayers.TabStop = True
		Me.cmdAddLayers.Name = "cmdAddLayers"
		Me.txtPastedCatalogNames.AutoSize = False
		Me.txtPastedCatalogNames.Size = New System.Drawing.Size(553, 19)
		Me.txtPastedCatalogNames.Location = New System.Drawing.Point(32, 56)
		Me.txtPastedCatalogNames.TabIndex = 1
		Me.txtPastedCatalogNames.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPastedCatalogNames.AcceptsReturn = True
		Me.txtPastedCatalogNames.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtPastedCatalogNames.BackColor = System.Drawing.SystemColors.Window
		Me.txtPastedCatalogNames.CausesValidation = True
		Me.txtPastedCatalogNames.Enabled = True
		Me.txtPastedCatalogNames.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPastedCatalogNames.HideSelection = True
		Me.txtPastedCatalogNames.ReadOnly = False
		Me.txtPastedCatalogNames.MaxLength = 0
		Me.txtPastedCatalogNames.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPastedCatalogNames.MultiLine = False
		Me.txtPastedCatalogNames.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPastedCatalogNames.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtPastedCatalogNames.TabStop = True
		Me.txtPastedCatalogNames.Visible = True
		Me.txtPastedCatalogNames.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtPastedCatalogNames.Name = "txtPastedCatalogNames"
		Me.Label1.Text = "Paste URL from the ""save link to this map"" button in GeoWeb"
		Me.Label1.Size = New System.Drawing.Size(553, 17)
		Me.Label1.Location = New System.Drawing.Point(32, 16)
		Me.Label1.TabIndex = 0
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Enabled = True
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.Controls.Add(cmdAddLayers)
		Me.Controls.Add(txtPastedCatalogNames)
		Me.Controls.Add(Label1)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
