Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents rtbRank As System.Windows.Forms.RichTextBox
    Friend WithEvents btnRank As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.rtbRank = New System.Windows.Forms.RichTextBox
        Me.btnRank = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'rtbRank
        '
        Me.rtbRank.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.rtbRank.Location = New System.Drawing.Point(8, 8)
        Me.rtbRank.Name = "rtbRank"
        Me.rtbRank.Size = New System.Drawing.Size(176, 160)
        Me.rtbRank.TabIndex = 2
        Me.rtbRank.Text = ""
        '
        'btnRank
        '
        Me.btnRank.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnRank.Location = New System.Drawing.Point(8, 176)
        Me.btnRank.Name = "btnRank"
        Me.btnRank.Size = New System.Drawing.Size(72, 32)
        Me.btnRank.TabIndex = 0
        Me.btnRank.Text = "Rank"
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnSave.Location = New System.Drawing.Point(112, 176)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 32)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save..."
        '
        'dlgSave
        '
        Me.dlgSave.DefaultExt = "txt"
        Me.dlgSave.Filter = "Text files (*.txt)|*.txt"
        '
        'Form2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(192, 216)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnRank)
        Me.Controls.Add(Me.rtbRank)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Rank"
        Me.ResumeLayout(False)

    End Sub

End Class
