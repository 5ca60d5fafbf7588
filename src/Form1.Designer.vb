<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.OpenDocumentButton = New System.Windows.Forms.Button
        Me.AddToSageButton = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'OpenDocumentButton
        '
        Me.OpenDocumentButton.Location = New System.Drawing.Point(12, 12)
        Me.OpenDocumentButton.Name = "OpenDocumentButton"
        Me.OpenDocumentButton.Size = New System.Drawing.Size(120, 23)
        Me.OpenDocumentButton.TabIndex = 0
        Me.OpenDocumentButton.Text = "Open Document"
        Me.OpenDocumentButton.UseVisualStyleBackColor = True
        '
        'AddToSageButton
        '
        Me.AddToSageButton.Location = New System.Drawing.Point(138, 12)
        Me.AddToSageButton.Name = "AddToSageButton"
        Me.AddToSageButton.Size = New System.Drawing.Size(120, 23)
        Me.AddToSageButton.TabIndex = 1
        Me.AddToSageButton.Text = "Add to Sage"
        Me.AddToSageButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "TIF Image (*.tif) | *.tif"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 47)
        Me.Controls.Add(Me.OpenDocumentButton)
        Me.Controls.Add(Me.AddToSageButton)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NominalView"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenDocumentButton As System.Windows.Forms.Button
    Friend WithEvents AddToSageButton As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
