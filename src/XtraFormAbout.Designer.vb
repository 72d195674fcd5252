<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFormAbout
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelControlProduct = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControlVersion = New DevExpress.XtraEditors.LabelControl()
        Me.SuspendLayout()
        '
        'LabelControlProduct
        '
        Me.LabelControlProduct.Location = New System.Drawing.Point(12, 12)
        Me.LabelControlProduct.Name = "LabelControlProduct"
        Me.LabelControlProduct.Size = New System.Drawing.Size(260, 13)
        Me.LabelControlProduct.TabIndex = 0
        '
        'LabelControlVersion
        '
        Me.LabelControlVersion.Location = New System.Drawing.Point(12, 35)
        Me.LabelControlVersion.Name = "LabelControlVersion"
        Me.LabelControlVersion.Size = New System.Drawing.Size(260, 13)
        Me.LabelControlVersion.TabIndex = 1
        '
        'XtraFormAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 62)
        Me.Controls.Add(Me.LabelControlProduct)
        Me.Controls.Add(Me.LabelControlVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XtraFormAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About SolvaLin"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelControlProduct As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControlVersion As DevExpress.XtraEditors.LabelControl
End Class
