<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindResult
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
        Me.lbResults = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'lbResults
        '
        Me.lbResults.DisplayMember = "Text"
        Me.lbResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbResults.FormattingEnabled = True
        Me.lbResults.Location = New System.Drawing.Point(0, 0)
        Me.lbResults.Name = "lbResults"
        Me.lbResults.Size = New System.Drawing.Size(521, 147)
        Me.lbResults.TabIndex = 0
        '
        'FindResult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 156)
        Me.Controls.Add(Me.lbResults)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FindResult"
        Me.Text = "FindResult"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbResults As System.Windows.Forms.ListBox
End Class
