Namespace acs
Partial Class frmSupport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblAboutVersion As System.Windows.Forms.Label
    Friend WithEvents lblAboutTitle As System.Windows.Forms.Label
    Friend WithEvents picAboutIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picDonate As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSupport))
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblAboutVersion = New System.Windows.Forms.Label
        Me.lblAboutTitle = New System.Windows.Forms.Label
        Me.picAboutIcon = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.picDonate = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(344, 240)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 24)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(68, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(348, 44)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "If you want to support the development of this software, you can donate some mone" & _
            "y via PayPal."
        '
        'lblAboutVersion
        '
        Me.lblAboutVersion.AutoSize = True
        Me.lblAboutVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAboutVersion.Location = New System.Drawing.Point(68, 36)
        Me.lblAboutVersion.Name = "lblAboutVersion"
        Me.lblAboutVersion.Size = New System.Drawing.Size(149, 17)
        Me.lblAboutVersion.TabIndex = 12
        Me.lblAboutVersion.Text = "How to support this software"
        '
        'lblAboutTitle
        '
        Me.lblAboutTitle.AutoSize = True
        Me.lblAboutTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAboutTitle.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAboutTitle.Location = New System.Drawing.Point(68, 16)
        Me.lblAboutTitle.Name = "lblAboutTitle"
        Me.lblAboutTitle.Size = New System.Drawing.Size(186, 23)
        Me.lblAboutTitle.TabIndex = 11
        Me.lblAboutTitle.Text = "Amazon Cover Search"
        '
        'picAboutIcon
        '
        Me.picAboutIcon.Image = CType(resources.GetObject("picAboutIcon.Image"), System.Drawing.Image)
        Me.picAboutIcon.Location = New System.Drawing.Point(12, 12)
        Me.picAboutIcon.Name = "picAboutIcon"
        Me.picAboutIcon.Size = New System.Drawing.Size(48, 48)
        Me.picAboutIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAboutIcon.TabIndex = 10
        Me.picAboutIcon.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(68, 148)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(348, 44)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Thank you for your support."
        '
        'picDonate
        '
        Me.picDonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDonate.Image = CType(resources.GetObject("picDonate.Image"), System.Drawing.Image)
        Me.picDonate.Location = New System.Drawing.Point(88, 104)
        Me.picDonate.Name = "picDonate"
        Me.picDonate.Size = New System.Drawing.Size(62, 31)
        Me.picDonate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDonate.TabIndex = 16
        Me.picDonate.TabStop = False
        '
        'frmSupport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(432, 275)
        Me.Controls.Add(Me.picDonate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblAboutVersion)
        Me.Controls.Add(Me.lblAboutTitle)
        Me.Controls.Add(Me.picAboutIcon)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSupport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Support"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
