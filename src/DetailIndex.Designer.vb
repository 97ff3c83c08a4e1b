<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DetailIndex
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DetailIndex))
        Me.StockPicture = New System.Windows.Forms.PictureBox
        Me.Button1d = New System.Windows.Forms.Button
        Me.Button5d = New System.Windows.Forms.Button
        Me.Button1y = New System.Windows.Forms.Button
        Me.Button5y = New System.Windows.Forms.Button
        Me.Button6m = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        CType(Me.StockPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StockPicture
        '
        Me.StockPicture.Location = New System.Drawing.Point(12, 12)
        Me.StockPicture.Name = "StockPicture"
        Me.StockPicture.Size = New System.Drawing.Size(512, 288)
        Me.StockPicture.TabIndex = 0
        Me.StockPicture.TabStop = False
        '
        'Button1d
        '
        Me.Button1d.Location = New System.Drawing.Point(12, 306)
        Me.Button1d.Name = "Button1d"
        Me.Button1d.Size = New System.Drawing.Size(75, 23)
        Me.Button1d.TabIndex = 1
        Me.Button1d.Text = "1 day"
        Me.Button1d.UseVisualStyleBackColor = True
        '
        'Button5d
        '
        Me.Button5d.Location = New System.Drawing.Point(93, 306)
        Me.Button5d.Name = "Button5d"
        Me.Button5d.Size = New System.Drawing.Size(75, 23)
        Me.Button5d.TabIndex = 2
        Me.Button5d.Text = "5 day"
        Me.Button5d.UseVisualStyleBackColor = True
        '
        'Button1y
        '
        Me.Button1y.Location = New System.Drawing.Point(255, 306)
        Me.Button1y.Name = "Button1y"
        Me.Button1y.Size = New System.Drawing.Size(75, 23)
        Me.Button1y.TabIndex = 3
        Me.Button1y.Text = "1 year"
        Me.Button1y.UseVisualStyleBackColor = True
        '
        'Button5y
        '
        Me.Button5y.Location = New System.Drawing.Point(336, 306)
        Me.Button5y.Name = "Button5y"
        Me.Button5y.Size = New System.Drawing.Size(75, 23)
        Me.Button5y.TabIndex = 4
        Me.Button5y.Text = "5 year"
        Me.Button5y.UseVisualStyleBackColor = True
        '
        'Button6m
        '
        Me.Button6m.Location = New System.Drawing.Point(174, 306)
        Me.Button6m.Name = "Button6m"
        Me.Button6m.Size = New System.Drawing.Size(75, 23)
        Me.Button6m.TabIndex = 5
        Me.Button6m.Text = "6 months"
        Me.Button6m.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(449, 306)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 6
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'DetailIndex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 341)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.Button6m)
        Me.Controls.Add(Me.Button5y)
        Me.Controls.Add(Me.Button1y)
        Me.Controls.Add(Me.Button5d)
        Me.Controls.Add(Me.Button1d)
        Me.Controls.Add(Me.StockPicture)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(552, 379)
        Me.MinimumSize = New System.Drawing.Size(552, 379)
        Me.Name = "DetailIndex"
        Me.Text = "Detail Index - Mini instant Trading"
        CType(Me.StockPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StockPicture As System.Windows.Forms.PictureBox
    Friend WithEvents Button1d As System.Windows.Forms.Button
    Friend WithEvents Button5d As System.Windows.Forms.Button
    Friend WithEvents Button1y As System.Windows.Forms.Button
    Friend WithEvents Button5y As System.Windows.Forms.Button
    Friend WithEvents Button6m As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
