<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindUnInvoiced
    Inherits HelpForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.vochtype = New System.Windows.Forms.TextBox()
        Me.brancode = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'vochtype
        '
        Me.vochtype.Dock = System.Windows.Forms.DockStyle.Top
        Me.vochtype.Name = "vochtype"
        Me.vochtype.ReadOnly = True
        Me.vochtype.TabStop = False
        '
        'brancode
        '
        Me.brancode.Dock = System.Windows.Forms.DockStyle.Top
        Me.brancode.Name = "brancode"
        Me.brancode.ReadOnly = True
        Me.brancode.TabStop = False
        '
        'FindUnInvoiced
        '
        Me.Controls.Add(Me.vochtype)
        Me.Controls.Add(Me.brancode)
        Me.Name = "FindUnInvoiced"
        Me.Text = "Uninvoiced Quotations"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents vochtype As System.Windows.Forms.TextBox
    Friend WithEvents brancode As System.Windows.Forms.TextBox
End Class
