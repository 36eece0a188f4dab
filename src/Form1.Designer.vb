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
        Me.WorkingMessageBox1 = New PDFStapler.WorkingMessageBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.OpenAfterMergeCheckBox = New System.Windows.Forms.CheckBox()
        Me.StapleButton = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'WorkingMessageBox1
        '
        Me.WorkingMessageBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WorkingMessageBox1.Location = New System.Drawing.Point(0, 0)
        Me.WorkingMessageBox1.Name = "WorkingMessageBox1"
        Me.WorkingMessageBox1.Size = New System.Drawing.Size(357, 203)
        Me.WorkingMessageBox1.TabIndex = 7
        Me.WorkingMessageBox1.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 12)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(252, 147)
        Me.ListBox1.TabIndex = 0
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(270, 12)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(75, 23)
        Me.AddButton.TabIndex = 1
        Me.AddButton.Text = "Add..."
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'RemoveButton
        '
        Me.RemoveButton.Location = New System.Drawing.Point(270, 41)
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(75, 23)
        Me.RemoveButton.TabIndex = 2
        Me.RemoveButton.Text = "Remove"
        Me.RemoveButton.UseVisualStyleBackColor = True
        '
        'UpButton
        '
        Me.UpButton.Location = New System.Drawing.Point(270, 70)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(75, 23)
        Me.UpButton.TabIndex = 3
        Me.UpButton.Text = "Up"
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Location = New System.Drawing.Point(270, 99)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(75, 23)
        Me.DownButton.TabIndex = 4
        Me.DownButton.Text = "Down"
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'OpenAfterMergeCheckBox
        '
        Me.OpenAfterMergeCheckBox.AutoSize = True
        Me.OpenAfterMergeCheckBox.Location = New System.Drawing.Point(12, 172)
        Me.OpenAfterMergeCheckBox.Name = "OpenAfterMergeCheckBox"
        Me.OpenAfterMergeCheckBox.Size = New System.Drawing.Size(134, 17)
        Me.OpenAfterMergeCheckBox.TabIndex = 5
        Me.OpenAfterMergeCheckBox.Text = "Open file after merge"
        Me.OpenAfterMergeCheckBox.UseVisualStyleBackColor = True
        '
        'StapleButton
        '
        Me.StapleButton.Location = New System.Drawing.Point(270, 168)
        Me.StapleButton.Name = "StapleButton"
        Me.StapleButton.Size = New System.Drawing.Size(75, 23)
        Me.StapleButton.TabIndex = 6
        Me.StapleButton.Text = "Staple..."
        Me.StapleButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "PDF files (*.pdf)|*.pdf"
        Me.OpenFileDialog1.Multiselect = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "pdf"
        Me.SaveFileDialog1.Filter = "PDF files (*.pdf)|*.pdf"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(357, 203)
        Me.Controls.Add(Me.WorkingMessageBox1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.RemoveButton)
        Me.Controls.Add(Me.UpButton)
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.OpenAfterMergeCheckBox)
        Me.Controls.Add(Me.StapleButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "PDF Stapler"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WorkingMessageBox1 As PDFStapler.WorkingMessageBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents RemoveButton As System.Windows.Forms.Button
    Friend WithEvents UpButton As System.Windows.Forms.Button
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents OpenAfterMergeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents StapleButton As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

End Class
