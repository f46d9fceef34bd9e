<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlertForm
    Inherits DevComponents.DotNetBar.Balloon

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labelalert = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'labelalert
        '
        Me.labelalert.BackColor = System.Drawing.Color.Transparent
        Me.labelalert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelalert.Location = New System.Drawing.Point(0, 0)
        Me.labelalert.Name = "labelalert"
        Me.labelalert.Size = New System.Drawing.Size(260, 90)
        Me.labelalert.TabIndex = 0
        Me.labelalert.Text = "Welcome to RalraNia"
        Me.labelalert.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AlertForm
        '
        Me.ClientSize = New System.Drawing.Size(260, 90)
        Me.Controls.Add(Me.labelalert)
        Me.Name = "AlertForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labelalert As System.Windows.Forms.Label
End Class
