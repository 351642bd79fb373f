''' <summary>
''' Log of the add-in's messages, such as the SQL of each search: the lines it is given, kept in a
''' read-only multi-line text box.
''' </summary>
Public Class frmMessageLog
    Inherits System.Windows.Forms.Form

    Public WithEvents txtLog As System.Windows.Forms.TextBox

    Public Sub New()
        MyBase.New()
        Me.txtLog = New System.Windows.Forms.TextBox
        Me.txtLog.Multiline = True
        Me.txtLog.ReadOnly = True
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(Me.txtLog)
        Me.Text = "Message Log"
        Me.ClientSize = New System.Drawing.Size(600, 400)
    End Sub

    ''' <summary>
    ''' Adds theText to the log, followed by a line break when addNewLine is True.
    ''' </summary>
    Public Sub Log(ByVal theText As String, ByVal addNewLine As Boolean)
        Me.txtLog.AppendText(theText)
        If addNewLine Then Me.txtLog.AppendText(vbCrLf)
    End Sub
End Class
