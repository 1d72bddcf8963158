Namespace acs
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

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

	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents grpBehaviour As System.Windows.Forms.GroupBox
	Friend WithEvents grpUpdates As System.Windows.Forms.GroupBox
	Friend WithEvents chkAskBeforeClosing As System.Windows.Forms.CheckBox
	Friend WithEvents chkMinimizeToTray As System.Windows.Forms.CheckBox
	Friend WithEvents chkRememberWindow As System.Windows.Forms.CheckBox
	Friend WithEvents chkInstallNewVersions As System.Windows.Forms.CheckBox
	Friend WithEvents chkEnableVersionCheck As System.Windows.Forms.CheckBox
	Friend WithEvents grpSchemes As System.Windows.Forms.GroupBox
	Friend WithEvents chkIncludeParentFolder As System.Windows.Forms.CheckBox
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtImages As System.Windows.Forms.TextBox
	Friend WithEvents txtTracks As System.Windows.Forms.TextBox
	Friend WithEvents txtXML As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.btnCancel = New System.Windows.Forms.Button()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.grpSchemes = New System.Windows.Forms.GroupBox()
		Me.chkIncludeParentFolder = New System.Windows.Forms.CheckBox()
		Me.grpUpdates = New System.Windows.Forms.GroupBox()
		Me.chkInstallNewVersions = New System.Windows.Forms.CheckBox()
		Me.chkEnableVersionCheck = New System.Windows.Forms.CheckBox()
		Me.grpBehaviour = New System.Windows.Forms.GroupBox()
		Me.chkRememberWindow = New System.Windows.Forms.CheckBox()
		Me.chkMinimizeToTray = New System.Windows.Forms.CheckBox()
		Me.chkAskBeforeClosing = New System.Windows.Forms.CheckBox()
		Me.TabPage2 = New System.Windows.Forms.TabPage()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.txtXML = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtTracks = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txtImages = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.grpSchemes.SuspendLayout()
		Me.grpUpdates.SuspendLayout()
		Me.grpBehaviour.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnCancel
		'
		Me.btnCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnCancel.Location = New System.Drawing.Point(400, 312)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(75, 24)
		Me.btnCancel.TabIndex = 5
		Me.btnCancel.Text = "Cancel"
		'
		'btnOK
		'
		Me.btnOK.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btnOK.Location = New System.Drawing.Point(320, 312)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(75, 24)
		Me.btnOK.TabIndex = 4
		Me.btnOK.Text = "OK"
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Location = New System.Drawing.Point(8, 8)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(468, 292)
		Me.TabControl1.TabIndex = 7
		'
		'TabPage1
		'
		Me.TabPage1.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.TabPage1.Controls.Add(Me.grpSchemes)
		Me.TabPage1.Controls.Add(Me.grpUpdates)
		Me.TabPage1.Controls.Add(Me.grpBehaviour)
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Size = New System.Drawing.Size(460, 266)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "General"
		'
		'grpSchemes
		'
		Me.grpSchemes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.grpSchemes.Controls.Add(Me.chkIncludeParentFolder)
		Me.grpSchemes.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.grpSchemes.Location = New System.Drawing.Point(12, 180)
		Me.grpSchemes.Name = "grpSchemes"
		Me.grpSchemes.Size = New System.Drawing.Size(436, 76)
		Me.grpSchemes.TabIndex = 3
		Me.grpSchemes.TabStop = False
		Me.grpSchemes.Text = "Foldernaming for Imports"
		'
		'chkIncludeParentFolder
		'
		Me.chkIncludeParentFolder.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkIncludeParentFolder.Location = New System.Drawing.Point(16, 20)
		Me.chkIncludeParentFolder.Name = "chkIncludeParentFolder"
		Me.chkIncludeParentFolder.Size = New System.Drawing.Size(268, 20)
		Me.chkIncludeParentFolder.TabIndex = 11
		Me.chkIncludeParentFolder.Text = "Include parent folder name"
		'
		'grpUpdates
		'
		Me.grpUpdates.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.grpUpdates.Controls.Add(Me.chkInstallNewVersions)
		Me.grpUpdates.Controls.Add(Me.chkEnableVersionCheck)
		Me.grpUpdates.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.grpUpdates.Location = New System.Drawing.Point(12, 104)
		Me.grpUpdates.Name = "grpUpdates"
		Me.grpUpdates.Size = New System.Drawing.Size(436, 72)
		Me.grpUpdates.TabIndex = 2
		Me.grpUpdates.TabStop = False
		Me.grpUpdates.Text = "Automatic Updates"
		'
		'chkInstallNewVersions
		'
		Me.chkInstallNewVersions.Enabled = False
		Me.chkInstallNewVersions.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkInstallNewVersions.Location = New System.Drawing.Point(16, 40)
		Me.chkInstallNewVersions.Name = "chkInstallNewVersions"
		Me.chkInstallNewVersions.Size = New System.Drawing.Size(268, 20)
		Me.chkInstallNewVersions.TabIndex = 10
		Me.chkInstallNewVersions.Text = "Download and install new versions"
		'
		'chkEnableVersionCheck
		'
		Me.chkEnableVersionCheck.Enabled = False
		Me.chkEnableVersionCheck.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkEnableVersionCheck.Location = New System.Drawing.Point(16, 20)
		Me.chkEnableVersionCheck.Name = "chkEnableVersionCheck"
		Me.chkEnableVersionCheck.Size = New System.Drawing.Size(268, 20)
		Me.chkEnableVersionCheck.TabIndex = 1
		Me.chkEnableVersionCheck.Text = "Enable version checking on startup"
		'
		'grpBehaviour
		'
		Me.grpBehaviour.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.grpBehaviour.Controls.Add(Me.chkRememberWindow)
		Me.grpBehaviour.Controls.Add(Me.chkMinimizeToTray)
		Me.grpBehaviour.Controls.Add(Me.chkAskBeforeClosing)
		Me.grpBehaviour.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.grpBehaviour.Location = New System.Drawing.Point(12, 8)
		Me.grpBehaviour.Name = "grpBehaviour"
		Me.grpBehaviour.Size = New System.Drawing.Size(436, 92)
		Me.grpBehaviour.TabIndex = 0
		Me.grpBehaviour.TabStop = False
		Me.grpBehaviour.Text = "Behaviour"
		'
		'chkRememberWindow
		'
		Me.chkRememberWindow.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkRememberWindow.Location = New System.Drawing.Point(16, 60)
		Me.chkRememberWindow.Name = "chkRememberWindow"
		Me.chkRememberWindow.Size = New System.Drawing.Size(268, 20)
		Me.chkRememberWindow.TabIndex = 2
		Me.chkRememberWindow.Text = "Remember last Window-Position and -Size"
		'
		'chkMinimizeToTray
		'
		Me.chkMinimizeToTray.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkMinimizeToTray.Location = New System.Drawing.Point(16, 40)
		Me.chkMinimizeToTray.Name = "chkMinimizeToTray"
		Me.chkMinimizeToTray.Size = New System.Drawing.Size(268, 20)
		Me.chkMinimizeToTray.TabIndex = 1
		Me.chkMinimizeToTray.Text = "Minimize to Tray"
		'
		'chkAskBeforeClosing
		'
		Me.chkAskBeforeClosing.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkAskBeforeClosing.Location = New System.Drawing.Point(16, 20)
		Me.chkAskBeforeClosing.Name = "chkAskBeforeClosing"
		Me.chkAskBeforeClosing.Size = New System.Drawing.Size(268, 20)
		Me.chkAskBeforeClosing.TabIndex = 0
		Me.chkAskBeforeClosing.Text = "Ask before closing"
		'
		'TabPage2
		'
		Me.TabPage2.BackColor = System.Drawing.SystemColors.ControlLightLight
		Me.TabPage2.Controls.Add(Me.GroupBox1)
		Me.TabPage2.Location = New System.Drawing.Point(4, 22)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Size = New System.Drawing.Size(460, 266)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Naming"
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.txtXML)
		Me.GroupBox1.Controls.Add(Me.Label3)
		Me.GroupBox1.Controls.Add(Me.txtTracks)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.txtImages)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(436, 248)
		Me.GroupBox1.TabIndex = 1
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Naming conventions"
		'
		'Label4
		'
		Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(76, 104)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(340, 116)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "Please enter the default filename when exporting images, tracks or XML without ex" & _
		"tension. You can use <A> for the artist and <B> for the album name."
		'
		'txtXML
		'
		Me.txtXML.Anchor = ((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
					Or System.Windows.Forms.AnchorStyles.Right)
		Me.txtXML.Location = New System.Drawing.Point(76, 76)
		Me.txtXML.Name = "txtXML"
		Me.txtXML.Size = New System.Drawing.Size(344, 21)
		Me.txtXML.TabIndex = 5
		Me.txtXML.Text = ""
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label3.Location = New System.Drawing.Point(16, 80)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(29, 17)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "XML:"
		'
		'txtTracks
		'
		Me.txtTracks.Anchor = ((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
					Or System.Windows.Forms.AnchorStyles.Right)
		Me.txtTracks.Location = New System.Drawing.Point(76, 49)
		Me.txtTracks.Name = "txtTracks"
		Me.txtTracks.Size = New System.Drawing.Size(344, 21)
		Me.txtTracks.TabIndex = 3
		Me.txtTracks.Text = ""
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label2.Location = New System.Drawing.Point(16, 52)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(41, 17)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Tracks:"
		'
		'txtImages
		'
		Me.txtImages.Anchor = ((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
					Or System.Windows.Forms.AnchorStyles.Right)
		Me.txtImages.Location = New System.Drawing.Point(76, 21)
		Me.txtImages.Name = "txtImages"
		Me.txtImages.Size = New System.Drawing.Size(344, 21)
		Me.txtImages.TabIndex = 1
		Me.txtImages.Text = ""
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Label1.Location = New System.Drawing.Point(16, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(45, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Images:"
		'
		'frmOptions
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.ClientSize = New System.Drawing.Size(486, 348)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnOK)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmOptions"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Options"
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.grpSchemes.ResumeLayout(False)
		Me.grpUpdates.ResumeLayout(False)
		Me.grpBehaviour.ResumeLayout(False)
		Me.TabPage2.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
End Namespace
