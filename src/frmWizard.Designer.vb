Option Strict Off
Option Explicit On 

Namespace acs
Partial Public Class frmWizard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWizard))
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.lblTitle2 = New System.Windows.Forms.Label
        Me.lblTitle1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlButtons = New System.Windows.Forms.Panel
        Me.btnOptions = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnRestart = New System.Windows.Forms.Button
        Me.tabWelcome = New System.Windows.Forms.TabControl
        Me.pageAbout = New System.Windows.Forms.TabPage
        Me.lblAboutCopyright = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAboutThanks = New System.Windows.Forms.TextBox
        Me.lblAboutThanks = New System.Windows.Forms.Label
        Me.lblAboutVersion = New System.Windows.Forms.Label
        Me.lblAboutTitle = New System.Windows.Forms.Label
        Me.picAboutIcon = New System.Windows.Forms.PictureBox
        Me.chkDontShowWelcome = New System.Windows.Forms.CheckBox
        Me.pageLicense = New System.Windows.Forms.TabPage
        Me.txtLicence = New System.Windows.Forms.TextBox
        Me.tabCriteria = New System.Windows.Forms.TabControl
        Me.pageCriteria = New System.Windows.Forms.TabPage
        Me.chkDontShowUndeliverable = New System.Windows.Forms.CheckBox
        Me.cmbTime = New System.Windows.Forms.ComboBox
        Me.lblTime = New System.Windows.Forms.Label
        Me.cmbResults = New System.Windows.Forms.ComboBox
        Me.lblResults = New System.Windows.Forms.Label
        Me.pgsSearchProgress = New System.Windows.Forms.ProgressBar
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.cmbKeywords = New System.Windows.Forms.ComboBox
        Me.lblKeywords = New System.Windows.Forms.Label
        Me.cmbCatalog = New System.Windows.Forms.ComboBox
        Me.lblCatalog = New System.Windows.Forms.Label
        Me.cmbProvider = New System.Windows.Forms.ComboBox
        Me.lblProvider = New System.Windows.Forms.Label
        Me.tabResults = New System.Windows.Forms.TabControl
        Me.pageResults = New System.Windows.Forms.TabPage
        Me.lvwResults = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.picToggleLeft = New System.Windows.Forms.PictureBox
        Me.picToggleRight = New System.Windows.Forms.PictureBox
        Me.picPreview = New System.Windows.Forms.PictureBox
        Me.lvwPreviewContainer = New System.Windows.Forms.ListView
        Me.picTogglePreview = New System.Windows.Forms.PictureBox
        Me.objFolderBrowser = New System.Windows.Forms.FolderBrowserDialog
        Me.tabDetails = New System.Windows.Forms.TabControl
        Me.pageOverview = New System.Windows.Forms.TabPage
        Me.lblPrice = New System.Windows.Forms.Label
        Me.lblPriceDesc = New System.Windows.Forms.Label
        Me.lblBuyItDesc = New System.Windows.Forms.Label
        Me.objBuyIt = New System.Windows.Forms.LinkLabel
        Me.ctxBuyIt = New System.Windows.Forms.ContextMenu
        Me.mnuBuyItOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuBuyItCopyShortcut = New System.Windows.Forms.MenuItem
        Me.lblRating = New System.Windows.Forms.Label
        Me.picRating = New System.Windows.Forms.PictureBox
        Me.lblRatingDesc = New System.Windows.Forms.Label
        Me.lblMedia = New System.Windows.Forms.Label
        Me.lblReleaseDate = New System.Windows.Forms.Label
        Me.lblMediaDesc = New System.Windows.Forms.Label
        Me.lblReleaseDateDesc = New System.Windows.Forms.Label
        Me.lblManufacturerDesc = New System.Windows.Forms.Label
        Me.lblManufacturer = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblArtist = New System.Windows.Forms.Label
        Me.picCoverOverview = New System.Windows.Forms.PictureBox
        Me.pageTracks = New System.Windows.Forms.TabPage
        Me.btnSaveTracks = New System.Windows.Forms.Button
        Me.lvwTracks = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.pageReviews = New System.Windows.Forms.TabPage
        Me.lvwReviews = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.objImageListReviewStars = New System.Windows.Forms.ImageList(Me.components)
        Me.txtReview = New System.Windows.Forms.TextBox
        Me.pageImages = New System.Windows.Forms.TabPage
        Me.lvwImages = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.btnSaveImage = New System.Windows.Forms.Button
        Me.picCoverSmall = New System.Windows.Forms.PictureBox
        Me.picCoverMedium = New System.Windows.Forms.PictureBox
        Me.picCoverLarge = New System.Windows.Forms.PictureBox
        Me.pageExport = New System.Windows.Forms.TabPage
        Me.btnSaveXML = New System.Windows.Forms.Button
        Me.txtExport = New System.Windows.Forms.TextBox
        Me.objSaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.pnlHeader.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.tabWelcome.SuspendLayout()
        Me.pageAbout.SuspendLayout()
        Me.pageLicense.SuspendLayout()
        Me.tabCriteria.SuspendLayout()
        Me.pageCriteria.SuspendLayout()
        Me.tabResults.SuspendLayout()
        Me.pageResults.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.pageOverview.SuspendLayout()
        Me.pageTracks.SuspendLayout()
        Me.pageReviews.SuspendLayout()
        Me.pageImages.SuspendLayout()
        Me.pageExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.White
        Me.pnlHeader.Controls.Add(Me.lblTitle2)
        Me.pnlHeader.Controls.Add(Me.lblTitle1)
        Me.pnlHeader.Controls.Add(Me.PictureBox1)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(592, 65)
        Me.pnlHeader.TabIndex = 0
        '
        'lblTitle2
        '
        Me.lblTitle2.AutoSize = True
        Me.lblTitle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblTitle2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTitle2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTitle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle2.ForeColor = System.Drawing.Color.White
        Me.lblTitle2.Location = New System.Drawing.Point(36, 32)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.Size = New System.Drawing.Size(362, 19)
        Me.lblTitle2.TabIndex = 3
        Me.lblTitle2.Text = "Click here, if you want to know how to support this software"
        '
        'lblTitle1
        '
        Me.lblTitle1.AutoSize = True
        Me.lblTitle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.lblTitle1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblTitle1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTitle1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle1.ForeColor = System.Drawing.Color.White
        Me.lblTitle1.Location = New System.Drawing.Point(8, 12)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(304, 26)
        Me.lblTitle1.TabIndex = 2
        Me.lblTitle1.Text = "Welcome to Amazon Cover Search"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-688, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1280, 62)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOptions)
        Me.pnlButtons.Controls.Add(Me.btnClose)
        Me.pnlButtons.Controls.Add(Me.btnNext)
        Me.pnlButtons.Controls.Add(Me.btnBack)
        Me.pnlButtons.Controls.Add(Me.btnRestart)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 407)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(592, 44)
        Me.pnlButtons.TabIndex = 1
        '
        'btnOptions
        '
        Me.btnOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOptions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOptions.Location = New System.Drawing.Point(12, 12)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(75, 24)
        Me.btnOptions.TabIndex = 6
        Me.btnOptions.Text = "&Options..."
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Enabled = False
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(508, 12)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 24)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Enabled = False
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNext.Location = New System.Drawing.Point(428, 12)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 24)
        Me.btnNext.TabIndex = 4
        Me.btnNext.Text = "&Next >"
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Enabled = False
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBack.Location = New System.Drawing.Point(348, 12)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(75, 24)
        Me.btnBack.TabIndex = 3
        Me.btnBack.Text = "< &Back"
        '
        'btnRestart
        '
        Me.btnRestart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRestart.Enabled = False
        Me.btnRestart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRestart.Location = New System.Drawing.Point(268, 12)
        Me.btnRestart.Name = "btnRestart"
        Me.btnRestart.Size = New System.Drawing.Size(75, 24)
        Me.btnRestart.TabIndex = 2
        Me.btnRestart.Text = "&Restart"
        '
        'tabWelcome
        '
        Me.tabWelcome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabWelcome.Controls.Add(Me.pageAbout)
        Me.tabWelcome.Controls.Add(Me.pageLicense)
        Me.tabWelcome.Location = New System.Drawing.Point(12, 76)
        Me.tabWelcome.Name = "tabWelcome"
        Me.tabWelcome.SelectedIndex = 0
        Me.tabWelcome.Size = New System.Drawing.Size(568, 312)
        Me.tabWelcome.TabIndex = 0
        '
        'pageAbout
        '
        Me.pageAbout.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pageAbout.Controls.Add(Me.lblAboutCopyright)
        Me.pageAbout.Controls.Add(Me.Label3)
        Me.pageAbout.Controls.Add(Me.txtAboutThanks)
        Me.pageAbout.Controls.Add(Me.lblAboutThanks)
        Me.pageAbout.Controls.Add(Me.lblAboutVersion)
        Me.pageAbout.Controls.Add(Me.lblAboutTitle)
        Me.pageAbout.Controls.Add(Me.picAboutIcon)
        Me.pageAbout.Controls.Add(Me.chkDontShowWelcome)
        Me.pageAbout.Location = New System.Drawing.Point(4, 22)
        Me.pageAbout.Name = "pageAbout"
        Me.pageAbout.Size = New System.Drawing.Size(560, 286)
        Me.pageAbout.TabIndex = 0
        Me.pageAbout.Text = "About"
        '
        'lblAboutCopyright
        '
        Me.lblAboutCopyright.AutoSize = True
        Me.lblAboutCopyright.Location = New System.Drawing.Point(65, 64)
        Me.lblAboutCopyright.Name = "lblAboutCopyright"
        Me.lblAboutCopyright.Size = New System.Drawing.Size(295, 17)
        Me.lblAboutCopyright.TabIndex = 10
        Me.lblAboutCopyright.TabStop = True
        Me.lblAboutCopyright.Text = "Copyright © 2004 by Jon Sample. All rights reserved."
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(68, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(480, 32)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "If you want to support the development of this app, please buy your next book, dv" & _
        "d or cd by clicking the label at the overview."
        '
        'txtAboutThanks
        '
        Me.txtAboutThanks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAboutThanks.AutoSize = False
        Me.txtAboutThanks.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtAboutThanks.Location = New System.Drawing.Point(68, 152)
        Me.txtAboutThanks.Multiline = True
        Me.txtAboutThanks.Name = "txtAboutThanks"
        Me.txtAboutThanks.ReadOnly = True
        Me.txtAboutThanks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAboutThanks.Size = New System.Drawing.Size(484, 92)
        Me.txtAboutThanks.TabIndex = 8
        Me.txtAboutThanks.Text = "Pat for some ideas and extensive beta testing" & Chr(13) & Chr(10) & "Robin for many good ideas, graphics and improvements" & Chr(13) & Chr(10) & "Kim for the final version of the app icon" & Chr(13) & Chr(10) & "Amazon for providing access to their " & _
        "database"
        '
        'lblAboutThanks
        '
        Me.lblAboutThanks.AutoSize = True
        Me.lblAboutThanks.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAboutThanks.Location = New System.Drawing.Point(68, 132)
        Me.lblAboutThanks.Name = "lblAboutThanks"
        Me.lblAboutThanks.Size = New System.Drawing.Size(401, 17)
        Me.lblAboutThanks.TabIndex = 7
        Me.lblAboutThanks.Text = "I want to say thanks to all the people who helped me developing this little app:"
        '
        'lblAboutVersion
        '
        Me.lblAboutVersion.AutoSize = True
        Me.lblAboutVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAboutVersion.Location = New System.Drawing.Point(68, 36)
        Me.lblAboutVersion.Name = "lblAboutVersion"
        Me.lblAboutVersion.Size = New System.Drawing.Size(96, 17)
        Me.lblAboutVersion.TabIndex = 4
        Me.lblAboutVersion.Text = "Version 1.2 Beta 1"
        '
        'lblAboutTitle
        '
        Me.lblAboutTitle.AutoSize = True
        Me.lblAboutTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAboutTitle.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAboutTitle.Location = New System.Drawing.Point(68, 18)
        Me.lblAboutTitle.Name = "lblAboutTitle"
        Me.lblAboutTitle.Size = New System.Drawing.Size(186, 23)
        Me.lblAboutTitle.TabIndex = 3
        Me.lblAboutTitle.Text = "Amazon Cover Search"
        '
        'picAboutIcon
        '
        Me.picAboutIcon.Image = CType(resources.GetObject("picAboutIcon.Image"), System.Drawing.Image)
        Me.picAboutIcon.Location = New System.Drawing.Point(12, 12)
        Me.picAboutIcon.Name = "picAboutIcon"
        Me.picAboutIcon.Size = New System.Drawing.Size(48, 48)
        Me.picAboutIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAboutIcon.TabIndex = 2
        Me.picAboutIcon.TabStop = False
        '
        'chkDontShowWelcome
        '
        Me.chkDontShowWelcome.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDontShowWelcome.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDontShowWelcome.Location = New System.Drawing.Point(68, 260)
        Me.chkDontShowWelcome.Name = "chkDontShowWelcome"
        Me.chkDontShowWelcome.Size = New System.Drawing.Size(180, 16)
        Me.chkDontShowWelcome.TabIndex = 1
        Me.chkDontShowWelcome.Text = "Don't show this Screen next time"
        '
        'pageLicense
        '
        Me.pageLicense.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pageLicense.Controls.Add(Me.txtLicence)
        Me.pageLicense.Location = New System.Drawing.Point(4, 22)
        Me.pageLicense.Name = "pageLicense"
        Me.pageLicense.Size = New System.Drawing.Size(560, 286)
        Me.pageLicense.TabIndex = 2
        Me.pageLicense.Text = "Licence"
        '
        'txtLicence
        '
        Me.txtLicence.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtLicence.AutoSize = False
        Me.txtLicence.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLicence.Location = New System.Drawing.Point(12, 12)
        Me.txtLicence.Multiline = True
        Me.txtLicence.Name = "txtLicence"
        Me.txtLicence.ReadOnly = True
        Me.txtLicence.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLicence.Size = New System.Drawing.Size(540, 264)
        Me.txtLicence.TabIndex = 0
        Me.txtLicence.Text = "End User Licensing Agreement (for both personal and commercial use). " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "This is a legal agreement between you (either an individual or an entity), the end us" & _
        "er, and Jon Sample (""Author"") regarding use of the software accompanying this A" & _
        "greement (""Software"").  By installing, copying, or otherwise using the Software," & _
        " you agree to be bound by the terms of this Agreement. If you do not agree to the" & _
        " terms of this Agreement, do not install or use the Software. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "This license agreement applies to all Software products from the Author that may be " & _
        "downloaded from the Authors webiste or any other authorised site. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "The Software is provided to you free of charge. Should you accept the terms of th" & _
        "is agreement, the Author will grant you the personal and non-exclusive right to in" & _
        "stall and use the software. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "The Software or any other materials provided in this package may not be modified in" & _
        " any way. The Software may NOT be redistributed to friends or associates without t" & _
        "he written permission of the Author.  You may NOT upload the software to a freewar" & _
        "e or shareware site without first receiving written permission from the Author. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "No parts of The Software or other files provided in this package may be reproduced " & _
        "in part or in whole. You may not remove any copyright or other proprietary notice" & _
        " from the software. You may not reverse engineer, decompile, or disassemble the so" & _
        "ftware. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "COPYRIGHT NOTICE " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "The Software is Copyright (©) 2004 by Jon Sample.  The Software is protecte" & _
        "d by both the English copyright law and international copyright treaty provisions." & _
        " " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "DISCLAIMER " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "The Software is provided ""AS IS"". You agree that by accepting this license, you are ex" & _
        "pressly acknowledging that the use of the software is AT YOUR OWN RISK." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "THE AUTHOR MAKES NO WARRANTY OF ANY KIND, EITHER EXPRESS OR IMPLIED, INCLUDING BUT" & _
        " NOT LIMITED TO IMPLIED WARRANTIES OF MERCHANTABILITY AND FITNESS FOR A PARTICULAR" & _
        " PURPOSE, WITH RESPECT TO THE SOFTWARE AND ANY ACCOMPANYING DOCUMENTATION. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "IN NO EVENT THE AUTHOR SHALL BE LIABLE FOR ANY DAMAGES (INCLUDING DAMAGES FOR LOSS O" & _
        "F BUSINESS PROFITS, BUSINESS INTERRUPTION, LOSS OF BUSINESS INFORMATION, OR OTHER " & _
        "PECUNIARY LOSS) ARISING OUT OF THE USE OF OR INABILITY TO USE THE SOFTWARE, EVEN " & _
        "IF THE AUTHOR HAS BEEN ADVISED OF THE POSSIBILITY OF SUCH DAMAGES." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "TRADEMARKS " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Any product or brand names mentioned in the software and associated manuals and file" & _
        "s are trademarks or registered trademarks of their respective owners." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "YOU ACKNOWLEDGE THAT YOU HAVE READ THIS AGREEMENT, UNDERSTAND IT, AND AGREE TO BE B" & _
        "OUND BY ITS TERMS AND CONDITIONS. YOU FURTHER AGREE THAT IT IS THE COMPLETE AND EX" & _
        "CLUSIVE STATEMENT OF THE AGREEMENT BETWEEN US THAT SUPERSEDES ANY PROPOSAL OR PRIO" & _
        "R AGREEMENT, ORAL OR WRITTEN, AND ANY OTHER COMMUNICATIONS BETWEEN US RELATING TO " & _
        "THE SUBJECT MATTER OF THIS AGREEMENT."
        '
        'tabCriteria
        '
        Me.tabCriteria.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabCriteria.Controls.Add(Me.pageCriteria)
        Me.tabCriteria.Location = New System.Drawing.Point(12, 76)
        Me.tabCriteria.Name = "tabCriteria"
        Me.tabCriteria.SelectedIndex = 0
        Me.tabCriteria.Size = New System.Drawing.Size(568, 312)
        Me.tabCriteria.TabIndex = 6
        '
        'pageCriteria
        '
        Me.pageCriteria.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pageCriteria.Controls.Add(Me.chkDontShowUndeliverable)
        Me.pageCriteria.Controls.Add(Me.cmbTime)
        Me.pageCriteria.Controls.Add(Me.lblTime)
        Me.pageCriteria.Controls.Add(Me.cmbResults)
        Me.pageCriteria.Controls.Add(Me.lblResults)
        Me.pageCriteria.Controls.Add(Me.pgsSearchProgress)
        Me.pageCriteria.Controls.Add(Me.btnBrowse)
        Me.pageCriteria.Controls.Add(Me.cmbKeywords)
        Me.pageCriteria.Controls.Add(Me.lblKeywords)
        Me.pageCriteria.Controls.Add(Me.cmbCatalog)
        Me.pageCriteria.Controls.Add(Me.lblCatalog)
        Me.pageCriteria.Controls.Add(Me.cmbProvider)
        Me.pageCriteria.Controls.Add(Me.lblProvider)
        Me.pageCriteria.Location = New System.Drawing.Point(4, 22)
        Me.pageCriteria.Name = "pageCriteria"
        Me.pageCriteria.Size = New System.Drawing.Size(560, 286)
        Me.pageCriteria.TabIndex = 0
        Me.pageCriteria.Text = "Search criteria"
        '
        'chkDontShowUndeliverable
        '
        Me.chkDontShowUndeliverable.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDontShowUndeliverable.Location = New System.Drawing.Point(120, 156)
        Me.chkDontShowUndeliverable.Name = "chkDontShowUndeliverable"
        Me.chkDontShowUndeliverable.Size = New System.Drawing.Size(224, 21)
        Me.chkDontShowUndeliverable.TabIndex = 13
        Me.chkDontShowUndeliverable.Text = "Don't show undeliverable items"
        '
        'cmbTime
        '
        Me.cmbTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTime.Enabled = False
        Me.cmbTime.Items.AddRange(New Object() {"10s - Recommended for most searches", "30s", "60s", "90s", "120s", "150s", "180s", "Unlimited - Not recommended"})
        Me.cmbTime.Location = New System.Drawing.Point(120, 132)
        Me.cmbTime.Name = "cmbTime"
        Me.cmbTime.Size = New System.Drawing.Size(404, 21)
        Me.cmbTime.TabIndex = 12
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Enabled = False
        Me.lblTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTime.Location = New System.Drawing.Point(12, 136)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(93, 17)
        Me.lblTime.TabIndex = 41
        Me.lblTime.Text = "Max. search time:"
        '
        'cmbResults
        '
        Me.cmbResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbResults.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResults.Items.AddRange(New Object() {"10 - Recommended for most searches", "20", "30", "40", "50", "60", "70", "80", "90", "All - Not recommended"})
        Me.cmbResults.Location = New System.Drawing.Point(120, 108)
        Me.cmbResults.Name = "cmbResults"
        Me.cmbResults.Size = New System.Drawing.Size(404, 21)
        Me.cmbResults.TabIndex = 11
        '
        'lblResults
        '
        Me.lblResults.AutoSize = True
        Me.lblResults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblResults.Location = New System.Drawing.Point(12, 112)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(68, 17)
        Me.lblResults.TabIndex = 39
        Me.lblResults.Text = "Max. results:"
        '
        'pgsSearchProgress
        '
        Me.pgsSearchProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgsSearchProgress.Location = New System.Drawing.Point(12, 256)
        Me.pgsSearchProgress.Name = "pgsSearchProgress"
        Me.pgsSearchProgress.Size = New System.Drawing.Size(536, 20)
        Me.pgsSearchProgress.TabIndex = 33
        Me.pgsSearchProgress.Visible = False
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowse.Location = New System.Drawing.Point(528, 12)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(21, 21)
        Me.btnBrowse.TabIndex = 8
        Me.btnBrowse.Text = "..."
        '
        'cmbKeywords
        '
        Me.cmbKeywords.AllowDrop = True
        Me.cmbKeywords.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbKeywords.BackColor = System.Drawing.SystemColors.Window
        Me.cmbKeywords.Location = New System.Drawing.Point(120, 12)
        Me.cmbKeywords.Name = "cmbKeywords"
        Me.cmbKeywords.Size = New System.Drawing.Size(404, 21)
        Me.cmbKeywords.TabIndex = 7
        '
        'lblKeywords
        '
        Me.lblKeywords.AutoSize = True
        Me.lblKeywords.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblKeywords.Location = New System.Drawing.Point(12, 16)
        Me.lblKeywords.Name = "lblKeywords"
        Me.lblKeywords.Size = New System.Drawing.Size(38, 17)
        Me.lblKeywords.TabIndex = 32
        Me.lblKeywords.Text = "Query:"
        '
        'cmbCatalog
        '
        Me.cmbCatalog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCatalog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCatalog.Items.AddRange(New Object() {"Pop Music", "Classical Music", "DVD", "Video", "Book"})
        Me.cmbCatalog.Location = New System.Drawing.Point(120, 60)
        Me.cmbCatalog.Name = "cmbCatalog"
        Me.cmbCatalog.Size = New System.Drawing.Size(404, 21)
        Me.cmbCatalog.TabIndex = 10
        '
        'lblCatalog
        '
        Me.lblCatalog.AutoSize = True
        Me.lblCatalog.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCatalog.Location = New System.Drawing.Point(12, 64)
        Me.lblCatalog.Name = "lblCatalog"
        Me.lblCatalog.Size = New System.Drawing.Size(46, 17)
        Me.lblCatalog.TabIndex = 30
        Me.lblCatalog.Text = "Catalog:"
        '
        'cmbProvider
        '
        Me.cmbProvider.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbProvider.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProvider.Items.AddRange(New Object() {"Amazon Germany", "Amazon UK", "Amazon US", "Amazon Japan"})
        Me.cmbProvider.Location = New System.Drawing.Point(120, 36)
        Me.cmbProvider.Name = "cmbProvider"
        Me.cmbProvider.Size = New System.Drawing.Size(404, 21)
        Me.cmbProvider.TabIndex = 9
        '
        'lblProvider
        '
        Me.lblProvider.AutoSize = True
        Me.lblProvider.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblProvider.Location = New System.Drawing.Point(12, 40)
        Me.lblProvider.Name = "lblProvider"
        Me.lblProvider.Size = New System.Drawing.Size(49, 17)
        Me.lblProvider.TabIndex = 29
        Me.lblProvider.Text = "Provider:"
        '
        'tabResults
        '
        Me.tabResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabResults.Controls.Add(Me.pageResults)
        Me.tabResults.Location = New System.Drawing.Point(12, 76)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.SelectedIndex = 0
        Me.tabResults.Size = New System.Drawing.Size(568, 312)
        Me.tabResults.TabIndex = 12
        '
        'pageResults
        '
        Me.pageResults.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pageResults.Controls.Add(Me.lvwResults)
        Me.pageResults.Controls.Add(Me.picToggleLeft)
        Me.pageResults.Controls.Add(Me.picToggleRight)
        Me.pageResults.Controls.Add(Me.picPreview)
        Me.pageResults.Controls.Add(Me.lvwPreviewContainer)
        Me.pageResults.Controls.Add(Me.picTogglePreview)
        Me.pageResults.Location = New System.Drawing.Point(4, 22)
        Me.pageResults.Name = "pageResults"
        Me.pageResults.Size = New System.Drawing.Size(560, 286)
        Me.pageResults.TabIndex = 0
        Me.pageResults.Text = "Search results"
        '
        'lvwResults
        '
        Me.lvwResults.AllowColumnReorder = True
        Me.lvwResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwResults.BackColor = System.Drawing.Color.White
        Me.lvwResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lvwResults.FullRowSelect = True
        Me.lvwResults.HideSelection = False
        Me.lvwResults.Location = New System.Drawing.Point(12, 12)
        Me.lvwResults.MultiSelect = False
        Me.lvwResults.Name = "lvwResults"
        Me.lvwResults.Size = New System.Drawing.Size(464, 264)
        Me.lvwResults.TabIndex = 18
        Me.lvwResults.View = System.Windows.Forms.View.Details
        '
        'picToggleLeft
        '
        Me.picToggleLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picToggleLeft.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picToggleLeft.Image = CType(resources.GetObject("picToggleLeft.Image"), System.Drawing.Image)
        Me.picToggleLeft.Location = New System.Drawing.Point(516, 256)
        Me.picToggleLeft.Name = "picToggleLeft"
        Me.picToggleLeft.Size = New System.Drawing.Size(7, 20)
        Me.picToggleLeft.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picToggleLeft.TabIndex = 24
        Me.picToggleLeft.TabStop = False
        Me.picToggleLeft.Visible = False
        '
        'picToggleRight
        '
        Me.picToggleRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picToggleRight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picToggleRight.Image = CType(resources.GetObject("picToggleRight.Image"), System.Drawing.Image)
        Me.picToggleRight.Location = New System.Drawing.Point(504, 256)
        Me.picToggleRight.Name = "picToggleRight"
        Me.picToggleRight.Size = New System.Drawing.Size(7, 20)
        Me.picToggleRight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picToggleRight.TabIndex = 23
        Me.picToggleRight.TabStop = False
        Me.picToggleRight.Visible = False
        '
        'picPreview
        '
        Me.picPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPreview.Location = New System.Drawing.Point(492, 16)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(50, 50)
        Me.picPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPreview.TabIndex = 19
        Me.picPreview.TabStop = False
        '
        'lvwPreviewContainer
        '
        Me.lvwPreviewContainer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwPreviewContainer.Location = New System.Drawing.Point(488, 12)
        Me.lvwPreviewContainer.Name = "lvwPreviewContainer"
        Me.lvwPreviewContainer.Size = New System.Drawing.Size(60, 60)
        Me.lvwPreviewContainer.TabIndex = 22
        Me.lvwPreviewContainer.TabStop = False
        '
        'picTogglePreview
        '
        Me.picTogglePreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTogglePreview.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picTogglePreview.Image = CType(resources.GetObject("picTogglePreview.Image"), System.Drawing.Image)
        Me.picTogglePreview.Location = New System.Drawing.Point(475, 12)
        Me.picTogglePreview.Name = "picTogglePreview"
        Me.picTogglePreview.Size = New System.Drawing.Size(7, 20)
        Me.picTogglePreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTogglePreview.TabIndex = 15
        Me.picTogglePreview.TabStop = False
        '
        'tabDetails
        '
        Me.tabDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabDetails.Controls.Add(Me.pageOverview)
        Me.tabDetails.Controls.Add(Me.pageTracks)
        Me.tabDetails.Controls.Add(Me.pageReviews)
        Me.tabDetails.Controls.Add(Me.pageImages)
        Me.tabDetails.Controls.Add(Me.pageExport)
        Me.tabDetails.Location = New System.Drawing.Point(12, 76)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.SelectedIndex = 0
        Me.tabDetails.Size = New System.Drawing.Size(568, 312)
        Me.tabDetails.TabIndex = 5
        '
        'pageOverview
        '
        Me.pageOverview.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pageOverview.Controls.Add(Me.lblPrice)
        Me.pageOverview.Controls.Add(Me.lblPriceDesc)
        Me.pageOverview.Controls.Add(Me.lblBuyItDesc)
        Me.pageOverview.Controls.Add(Me.objBuyIt)
        Me.pageOverview.Controls.Add(Me.lblRating)
        Me.pageOverview.Controls.Add(Me.picRating)
        Me.pageOverview.Controls.Add(Me.lblRatingDesc)
        Me.pageOverview.Controls.Add(Me.lblMedia)
        Me.pageOverview.Controls.Add(Me.lblReleaseDate)
        Me.pageOverview.Controls.Add(Me.lblMediaDesc)
        Me.pageOverview.Controls.Add(Me.lblReleaseDateDesc)
        Me.pageOverview.Controls.Add(Me.lblManufacturerDesc)
        Me.pageOverview.Controls.Add(Me.lblManufacturer)
        Me.pageOverview.Controls.Add(Me.lblTitle)
        Me.pageOverview.Controls.Add(Me.lblArtist)
        Me.pageOverview.Controls.Add(Me.picCoverOverview)
        Me.pageOverview.Location = New System.Drawing.Point(4, 22)
        Me.pageOverview.Name = "pageOverview"
        Me.pageOverview.Size = New System.Drawing.Size(560, 286)
        Me.pageOverview.TabIndex = 1
        Me.pageOverview.Text = "Overview"
        '
        'lblPrice
        '
        Me.lblPrice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrice.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPrice.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice.Location = New System.Drawing.Point(232, 104)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(316, 16)
        Me.lblPrice.TabIndex = 61
        Me.lblPrice.Text = "Manufactorer"
        Me.lblPrice.UseMnemonic = False
        '
        'lblPriceDesc
        '
        Me.lblPriceDesc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPriceDesc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriceDesc.Location = New System.Drawing.Point(148, 104)
        Me.lblPriceDesc.Name = "lblPriceDesc"
        Me.lblPriceDesc.Size = New System.Drawing.Size(76, 16)
        Me.lblPriceDesc.TabIndex = 60
        Me.lblPriceDesc.Text = "Price:"
        Me.lblPriceDesc.UseMnemonic = False
        '
        'lblBuyItDesc
        '
        Me.lblBuyItDesc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblBuyItDesc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuyItDesc.Location = New System.Drawing.Point(148, 120)
        Me.lblBuyItDesc.Name = "lblBuyItDesc"
        Me.lblBuyItDesc.Size = New System.Drawing.Size(76, 16)
        Me.lblBuyItDesc.TabIndex = 59
        Me.lblBuyItDesc.Text = "Buy it:"
        Me.lblBuyItDesc.UseMnemonic = False
        '
        'objBuyIt
        '
        Me.objBuyIt.AutoSize = True
        Me.objBuyIt.ContextMenu = Me.ctxBuyIt
        Me.objBuyIt.Location = New System.Drawing.Point(229, 120)
        Me.objBuyIt.Name = "objBuyIt"
        Me.objBuyIt.Size = New System.Drawing.Size(57, 17)
        Me.objBuyIt.TabIndex = 58
        Me.objBuyIt.TabStop = True
        Me.objBuyIt.Text = "LinkLabel1"
        Me.objBuyIt.UseMnemonic = False
        '
        'ctxBuyIt
        '
        Me.ctxBuyIt.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBuyItOpen, Me.MenuItem3, Me.mnuBuyItCopyShortcut})
        '
        'mnuBuyItOpen
        '
        Me.mnuBuyItOpen.Index = 0
        Me.mnuBuyItOpen.Text = "Open"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'mnuBuyItCopyShortcut
        '
        Me.mnuBuyItCopyShortcut.Index = 2
        Me.mnuBuyItCopyShortcut.Text = "Copy Shortcut"
        '
        'lblRating
        '
        Me.lblRating.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRating.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRating.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRating.Location = New System.Drawing.Point(292, 144)
        Me.lblRating.Name = "lblRating"
        Me.lblRating.Size = New System.Drawing.Size(256, 32)
        Me.lblRating.TabIndex = 57
        Me.lblRating.Text = "Manufactorer"
        Me.lblRating.UseMnemonic = False
        '
        'picRating
        '
        Me.picRating.Image = CType(resources.GetObject("picRating.Image"), System.Drawing.Image)
        Me.picRating.Location = New System.Drawing.Point(224, 144)
        Me.picRating.Name = "picRating"
        Me.picRating.Size = New System.Drawing.Size(64, 12)
        Me.picRating.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRating.TabIndex = 50
        Me.picRating.TabStop = False
        '
        'lblRatingDesc
        '
        Me.lblRatingDesc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRatingDesc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRatingDesc.Location = New System.Drawing.Point(148, 144)
        Me.lblRatingDesc.Name = "lblRatingDesc"
        Me.lblRatingDesc.Size = New System.Drawing.Size(76, 16)
        Me.lblRatingDesc.TabIndex = 49
        Me.lblRatingDesc.Text = "Rating:"
        Me.lblRatingDesc.UseMnemonic = False
        '
        'lblMedia
        '
        Me.lblMedia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMedia.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMedia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedia.Location = New System.Drawing.Point(232, 88)
        Me.lblMedia.Name = "lblMedia"
        Me.lblMedia.Size = New System.Drawing.Size(316, 16)
        Me.lblMedia.TabIndex = 45
        Me.lblMedia.Text = "Manufactorer"
        Me.lblMedia.UseMnemonic = False
        '
        'lblReleaseDate
        '
        Me.lblReleaseDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReleaseDate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblReleaseDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReleaseDate.Location = New System.Drawing.Point(232, 72)
        Me.lblReleaseDate.Name = "lblReleaseDate"
        Me.lblReleaseDate.Size = New System.Drawing.Size(316, 16)
        Me.lblReleaseDate.TabIndex = 44
        Me.lblReleaseDate.Text = "Manufactorer"
        Me.lblReleaseDate.UseMnemonic = False
        '
        'lblMediaDesc
        '
        Me.lblMediaDesc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMediaDesc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediaDesc.Location = New System.Drawing.Point(148, 88)
        Me.lblMediaDesc.Name = "lblMediaDesc"
        Me.lblMediaDesc.Size = New System.Drawing.Size(76, 16)
        Me.lblMediaDesc.TabIndex = 43
        Me.lblMediaDesc.Text = "Media:"
        Me.lblMediaDesc.UseMnemonic = False
        '
        'lblReleaseDateDesc
        '
        Me.lblReleaseDateDesc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblReleaseDateDesc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReleaseDateDesc.Location = New System.Drawing.Point(148, 72)
        Me.lblReleaseDateDesc.Name = "lblReleaseDateDesc"
        Me.lblReleaseDateDesc.Size = New System.Drawing.Size(76, 16)
        Me.lblReleaseDateDesc.TabIndex = 42
        Me.lblReleaseDateDesc.Text = "Release Date:"
        Me.lblReleaseDateDesc.UseMnemonic = False
        '
        'lblManufacturerDesc
        '
        Me.lblManufacturerDesc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblManufacturerDesc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManufacturerDesc.Location = New System.Drawing.Point(148, 56)
        Me.lblManufacturerDesc.Name = "lblManufacturerDesc"
        Me.lblManufacturerDesc.Size = New System.Drawing.Size(76, 16)
        Me.lblManufacturerDesc.TabIndex = 41
        Me.lblManufacturerDesc.Text = "Manufacturer:"
        Me.lblManufacturerDesc.UseMnemonic = False
        '
        'lblManufacturer
        '
        Me.lblManufacturer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblManufacturer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblManufacturer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManufacturer.Location = New System.Drawing.Point(232, 56)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(316, 16)
        Me.lblManufacturer.TabIndex = 40
        Me.lblManufacturer.Text = "Manufactorer"
        Me.lblManufacturer.UseMnemonic = False
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(148, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(400, 23)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "ProductDescription"
        Me.lblTitle.UseMnemonic = False
        '
        'lblArtist
        '
        Me.lblArtist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblArtist.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblArtist.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArtist.Location = New System.Drawing.Point(148, 32)
        Me.lblArtist.Name = "lblArtist"
        Me.lblArtist.Size = New System.Drawing.Size(400, 19)
        Me.lblArtist.TabIndex = 3
        Me.lblArtist.Text = "Artist(s)/Author(s)"
        Me.lblArtist.UseMnemonic = False
        '
        'picCoverOverview
        '
        Me.picCoverOverview.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picCoverOverview.Location = New System.Drawing.Point(12, 12)
        Me.picCoverOverview.Name = "picCoverOverview"
        Me.picCoverOverview.Size = New System.Drawing.Size(130, 130)
        Me.picCoverOverview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCoverOverview.TabIndex = 2
        Me.picCoverOverview.TabStop = False
        '
        'pageTracks
        '
        Me.pageTracks.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pageTracks.Controls.Add(Me.btnSaveTracks)
        Me.pageTracks.Controls.Add(Me.lvwTracks)
        Me.pageTracks.Location = New System.Drawing.Point(4, 22)
        Me.pageTracks.Name = "pageTracks"
        Me.pageTracks.Size = New System.Drawing.Size(560, 286)
        Me.pageTracks.TabIndex = 7
        Me.pageTracks.Text = "Tracks"
        '
        'btnSaveTracks
        '
        Me.btnSaveTracks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveTracks.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSaveTracks.Location = New System.Drawing.Point(476, 252)
        Me.btnSaveTracks.Name = "btnSaveTracks"
        Me.btnSaveTracks.Size = New System.Drawing.Size(75, 24)
        Me.btnSaveTracks.TabIndex = 7
        Me.btnSaveTracks.Text = "Save..."
        '
        'lvwTracks
        '
        Me.lvwTracks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwTracks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvwTracks.FullRowSelect = True
        Me.lvwTracks.HideSelection = False
        Me.lvwTracks.Location = New System.Drawing.Point(12, 12)
        Me.lvwTracks.MultiSelect = False
        Me.lvwTracks.Name = "lvwTracks"
        Me.lvwTracks.Size = New System.Drawing.Size(540, 232)
        Me.lvwTracks.TabIndex = 5
        Me.lvwTracks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "No."
        Me.ColumnHeader5.Width = 43
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Track"
        Me.ColumnHeader6.Width = 468
        '
        'pageReviews
        '
        Me.pageReviews.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pageReviews.Controls.Add(Me.lvwReviews)
        Me.pageReviews.Controls.Add(Me.txtReview)
        Me.pageReviews.Location = New System.Drawing.Point(4, 22)
        Me.pageReviews.Name = "pageReviews"
        Me.pageReviews.Size = New System.Drawing.Size(560, 286)
        Me.pageReviews.TabIndex = 2
        Me.pageReviews.Text = "Reviews"
        '
        'lvwReviews
        '
        Me.lvwReviews.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwReviews.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lvwReviews.FullRowSelect = True
        Me.lvwReviews.HideSelection = False
        Me.lvwReviews.Location = New System.Drawing.Point(12, 12)
        Me.lvwReviews.MultiSelect = False
        Me.lvwReviews.Name = "lvwReviews"
        Me.lvwReviews.Size = New System.Drawing.Size(540, 104)
        Me.lvwReviews.SmallImageList = Me.objImageListReviewStars
        Me.lvwReviews.TabIndex = 4
        Me.lvwReviews.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Rating"
        Me.ColumnHeader1.Width = 89
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Author"
        Me.ColumnHeader7.Width = 92
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Summary"
        Me.ColumnHeader8.Width = 343
        '
        'objImageListReviewStars
        '
        Me.objImageListReviewStars.ImageSize = New System.Drawing.Size(64, 12)
        Me.objImageListReviewStars.ImageStream = CType(resources.GetObject("objImageListReviewStars.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.objImageListReviewStars.TransparentColor = System.Drawing.Color.Transparent
        '
        'txtReview
        '
        Me.txtReview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtReview.AutoSize = False
        Me.txtReview.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtReview.Location = New System.Drawing.Point(12, 124)
        Me.txtReview.Multiline = True
        Me.txtReview.Name = "txtReview"
        Me.txtReview.ReadOnly = True
        Me.txtReview.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReview.Size = New System.Drawing.Size(540, 152)
        Me.txtReview.TabIndex = 1
        Me.txtReview.Text = ""
        '
        'pageImages
        '
        Me.pageImages.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pageImages.Controls.Add(Me.lvwImages)
        Me.pageImages.Controls.Add(Me.btnSaveImage)
        Me.pageImages.Controls.Add(Me.picCoverSmall)
        Me.pageImages.Controls.Add(Me.picCoverMedium)
        Me.pageImages.Controls.Add(Me.picCoverLarge)
        Me.pageImages.Location = New System.Drawing.Point(4, 22)
        Me.pageImages.Name = "pageImages"
        Me.pageImages.Size = New System.Drawing.Size(560, 286)
        Me.pageImages.TabIndex = 5
        Me.pageImages.Text = "Images"
        '
        'lvwImages
        '
        Me.lvwImages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwImages.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvwImages.FullRowSelect = True
        Me.lvwImages.HideSelection = False
        Me.lvwImages.Location = New System.Drawing.Point(288, 12)
        Me.lvwImages.MultiSelect = False
        Me.lvwImages.Name = "lvwImages"
        Me.lvwImages.Size = New System.Drawing.Size(264, 104)
        Me.lvwImages.TabIndex = 6
        Me.lvwImages.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Size"
        Me.ColumnHeader3.Width = 135
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Format"
        '
        'btnSaveImage
        '
        Me.btnSaveImage.Enabled = False
        Me.btnSaveImage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSaveImage.Location = New System.Drawing.Point(288, 128)
        Me.btnSaveImage.Name = "btnSaveImage"
        Me.btnSaveImage.Size = New System.Drawing.Size(75, 24)
        Me.btnSaveImage.TabIndex = 5
        Me.btnSaveImage.Text = "Save..."
        '
        'picCoverSmall
        '
        Me.picCoverSmall.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picCoverSmall.Location = New System.Drawing.Point(500, 228)
        Me.picCoverSmall.Name = "picCoverSmall"
        Me.picCoverSmall.Size = New System.Drawing.Size(50, 50)
        Me.picCoverSmall.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCoverSmall.TabIndex = 4
        Me.picCoverSmall.TabStop = False
        Me.picCoverSmall.Visible = False
        '
        'picCoverMedium
        '
        Me.picCoverMedium.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picCoverMedium.Location = New System.Drawing.Point(364, 148)
        Me.picCoverMedium.Name = "picCoverMedium"
        Me.picCoverMedium.Size = New System.Drawing.Size(130, 130)
        Me.picCoverMedium.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCoverMedium.TabIndex = 3
        Me.picCoverMedium.TabStop = False
        Me.picCoverMedium.Visible = False
        '
        'picCoverLarge
        '
        Me.picCoverLarge.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picCoverLarge.Location = New System.Drawing.Point(12, 12)
        Me.picCoverLarge.Name = "picCoverLarge"
        Me.picCoverLarge.Size = New System.Drawing.Size(264, 264)
        Me.picCoverLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCoverLarge.TabIndex = 1
        Me.picCoverLarge.TabStop = False
        '
        'pageExport
        '
        Me.pageExport.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.pageExport.Controls.Add(Me.btnSaveXML)
        Me.pageExport.Controls.Add(Me.txtExport)
        Me.pageExport.Location = New System.Drawing.Point(4, 22)
        Me.pageExport.Name = "pageExport"
        Me.pageExport.Size = New System.Drawing.Size(560, 286)
        Me.pageExport.TabIndex = 6
        Me.pageExport.Text = "XML"
        '
        'btnSaveXML
        '
        Me.btnSaveXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveXML.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSaveXML.Location = New System.Drawing.Point(476, 252)
        Me.btnSaveXML.Name = "btnSaveXML"
        Me.btnSaveXML.Size = New System.Drawing.Size(75, 24)
        Me.btnSaveXML.TabIndex = 6
        Me.btnSaveXML.Text = "Save..."
        '
        'txtExport
        '
        Me.txtExport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtExport.AutoSize = False
        Me.txtExport.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtExport.Location = New System.Drawing.Point(12, 12)
        Me.txtExport.Multiline = True
        Me.txtExport.Name = "txtExport"
        Me.txtExport.ReadOnly = True
        Me.txtExport.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtExport.Size = New System.Drawing.Size(540, 232)
        Me.txtExport.TabIndex = 1
        Me.txtExport.Text = ""
        '
        'frmWizard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(592, 451)
        Me.Controls.Add(Me.tabWelcome)
        Me.Controls.Add(Me.tabCriteria)
        Me.Controls.Add(Me.tabDetails)
        Me.Controls.Add(Me.tabResults)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.pnlHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(600, 480)
        Me.Name = "frmWizard"
        Me.Text = "Amazon Cover Search"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlButtons.ResumeLayout(False)
        Me.tabWelcome.ResumeLayout(False)
        Me.pageAbout.ResumeLayout(False)
        Me.pageLicense.ResumeLayout(False)
        Me.tabCriteria.ResumeLayout(False)
        Me.pageCriteria.ResumeLayout(False)
        Me.tabResults.ResumeLayout(False)
        Me.pageResults.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        Me.pageOverview.ResumeLayout(False)
        Me.pageTracks.ResumeLayout(False)
        Me.pageReviews.ResumeLayout(False)
        Me.pageImages.ResumeLayout(False)
        Me.pageExport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

End Namespace
