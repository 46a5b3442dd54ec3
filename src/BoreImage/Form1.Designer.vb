Namespace BoreImage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HoleOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SheetOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Thickness = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ImageSize = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Play1 = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CancelRun = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.HoleOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Thickness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(26, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 25)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Select Image"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 197)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "message to show"
        '
        'HoleOffset
        '
        Me.HoleOffset.DecimalPlaces = 1
        Me.HoleOffset.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.HoleOffset.Location = New System.Drawing.Point(87, 129)
        Me.HoleOffset.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.HoleOffset.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.HoleOffset.Name = "HoleOffset"
        Me.HoleOffset.Size = New System.Drawing.Size(48, 20)
        Me.HoleOffset.TabIndex = 2
        Me.HoleOffset.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hole offset:"
        '
        'SheetOffset
        '
        Me.SheetOffset.DecimalPlaces = 1
        Me.SheetOffset.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.SheetOffset.Location = New System.Drawing.Point(248, 129)
        Me.SheetOffset.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.SheetOffset.Name = "SheetOffset"
        Me.SheetOffset.Size = New System.Drawing.Size(47, 20)
        Me.SheetOffset.TabIndex = 4
        Me.SheetOffset.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(154, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Sheet size offset:"
        '
        'Thickness
        '
        Me.Thickness.DecimalPlaces = 2
        Me.Thickness.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Thickness.Location = New System.Drawing.Point(248, 158)
        Me.Thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Thickness.Name = "Thickness"
        Me.Thickness.Size = New System.Drawing.Size(47, 20)
        Me.Thickness.TabIndex = 6
        Me.Thickness.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(156, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Sheet thickness:"
        '
        'ImageSize
        '
        Me.ImageSize.AutoSize = True
        Me.ImageSize.Location = New System.Drawing.Point(24, 67)
        Me.ImageSize.Name = "ImageSize"
        Me.ImageSize.Size = New System.Drawing.Size(16, 13)
        Me.ImageSize.TabIndex = 8
        Me.ImageSize.Text = "..."
        '
        'BackgroundWorker1
        '
        '
        'Play1
        '
        Me.Play1.Enabled = False
        Me.Play1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Play1.Location = New System.Drawing.Point(25, 268)
        Me.Play1.Name = "Play1"
        Me.Play1.Size = New System.Drawing.Size(75, 23)
        Me.Play1.TabIndex = 11
        Me.Play1.Text = "RUN !"
        Me.Play1.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(26, 247)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(268, 15)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 13
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(218, 268)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CancelRun
        '
        Me.CancelRun.Enabled = False
        Me.CancelRun.Location = New System.Drawing.Point(123, 268)
        Me.CancelRun.Name = "CancelRun"
        Me.CancelRun.Size = New System.Drawing.Size(75, 23)
        Me.CancelRun.TabIndex = 15
        Me.CancelRun.Text = "Cancel"
        Me.CancelRun.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(157, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(138, 101)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(325, 303)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CancelRun)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Play1)
        Me.Controls.Add(Me.ImageSize)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Thickness)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.SheetOffset)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.HoleOffset)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Bore Image"
        CType(Me.HoleOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Thickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HoleOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SheetOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Thickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ImageSize As System.Windows.Forms.Label
    Friend WithEvents Cancel1 As System.Windows.Forms.CheckBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Play1 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CancelRun As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
End Namespace
