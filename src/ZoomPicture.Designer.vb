<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZoomPicture
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZoomPicture))
        Me.PCstock_picture = New System.Windows.Forms.PictureBox()
        CType(Me.PCstock_picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PCstock_picture
        '
        Me.PCstock_picture.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PCstock_picture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PCstock_picture.Enabled = False
        Me.PCstock_picture.Location = New System.Drawing.Point(-1, -2)
        Me.PCstock_picture.Name = "PCstock_picture"
        Me.PCstock_picture.Size = New System.Drawing.Size(737, 539)
        Me.PCstock_picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PCstock_picture.TabIndex = 238
        Me.PCstock_picture.TabStop = False
        '
        'ZoomPicture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 533)
        Me.Controls.Add(Me.PCstock_picture)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ZoomPicture"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gerçek Boyut"
        CType(Me.PCstock_picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PCstock_picture As System.Windows.Forms.PictureBox
End Class
