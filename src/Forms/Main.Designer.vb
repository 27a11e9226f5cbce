Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
		Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
		Me.lnkAbout = New System.Windows.Forms.LinkLabel()
		Me.lnkMoreSoftwareFromAuthor = New System.Windows.Forms.LinkLabel()
		Me.lnkReloadLanguage = New System.Windows.Forms.LinkLabel()
		Me.cmdStep2_LocationOriginal = New System.Windows.Forms.Button()
		Me.chkStep2_LocationDoNotCopy = New System.Windows.Forms.CheckBox()
		Me.cmdStep2_Location = New System.Windows.Forms.Button()
		Me.chkStep1_Agree = New System.Windows.Forms.CheckBox()
		Me.tmrAutomationBegin = New System.Windows.Forms.Timer(Me.components)
		Me.tmrAutomationEnd = New System.Windows.Forms.Timer(Me.components)
		Me.graBottom = New PR.Controls.GradientPanel()
		Me.picAbout = New System.Windows.Forms.PictureBox()
		Me.picMoreSoftwareFromAuthor = New System.Windows.Forms.PictureBox()
		Me.graTop = New PR.Controls.GradientPanel()
		Me.graMain = New PR.Controls.GradientPanel()
		Me.panelStep1 = New System.Windows.Forms.Panel()
		Me.labStep1_Body = New System.Windows.Forms.Label()
		Me.picStep1_Image = New System.Windows.Forms.PictureBox()
		Me.labStep1_Title = New System.Windows.Forms.Label()
		Me.panelStep3 = New System.Windows.Forms.Panel()
		Me.grpStep3_Progress = New System.Windows.Forms.GroupBox()
		Me.labStep3_Progress_WritingRegistryData = New System.Windows.Forms.Label()
		Me.picStep3_Progress_WritingRegistryData = New System.Windows.Forms.PictureBox()
		Me.labStep3_Progress_CopyingPublicProfile = New System.Windows.Forms.Label()
		Me.picStep3_Progress_CopyingPublicProfile = New System.Windows.Forms.PictureBox()
		Me.labStep3_Progress_CopyingDefaultProfile = New System.Windows.Forms.Label()
		Me.picStep3_Progress_CopyingDefaultProfile = New System.Windows.Forms.PictureBox()
		Me.labStep3_Body = New System.Windows.Forms.Label()
		Me.picStep3_Image = New System.Windows.Forms.PictureBox()
		Me.labStep3_Title = New System.Windows.Forms.Label()
		Me.panelStep2 = New System.Windows.Forms.Panel()
		Me.panelStep2_Body = New System.Windows.Forms.Panel()
		Me.labStep2_Body = New System.Windows.Forms.Label()
		Me.labStep2_Location = New System.Windows.Forms.Label()
		Me.txtStep2_Location = New System.Windows.Forms.TextBox()
		Me.picStep2_Image = New System.Windows.Forms.PictureBox()
		Me.labStep2_Title = New System.Windows.Forms.Label()
		Me.labStep1_NoAdminRights = New System.Windows.Forms.Label()
		Me.graBottom.SuspendLayout()
		CType(Me.picAbout, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picMoreSoftwareFromAuthor, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.graMain.SuspendLayout()
		Me.panelStep1.SuspendLayout()
		CType(Me.picStep1_Image, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panelStep3.SuspendLayout()
		Me.grpStep3_Progress.SuspendLayout()
		CType(Me.picStep3_Progress_WritingRegistryData, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picStep3_Progress_CopyingPublicProfile, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picStep3_Progress_CopyingDefaultProfile, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picStep3_Image, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panelStep2.SuspendLayout()
		Me.panelStep2_Body.SuspendLayout()
		CType(Me.picStep2_Image, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'lnkAbout
		'
		Me.lnkAbout.BackColor = System.Drawing.Color.Transparent
		Me.lnkAbout.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
		Me.lnkAbout.Location = New System.Drawing.Point(30, 12)
		Me.lnkAbout.Name = "lnkAbout"
		Me.lnkAbout.Size = New System.Drawing.Size(42, 14)
		Me.lnkAbout.TabIndex = 5
		Me.lnkAbout.TabStop = True
		Me.lnkAbout.Text = "A&bout"
		Me.ToolTip.SetToolTip(Me.lnkAbout, "Display application information...")
		'
		'lnkMoreSoftwareFromAuthor
		'
		Me.lnkMoreSoftwareFromAuthor.BackColor = System.Drawing.Color.Transparent
		Me.lnkMoreSoftwareFromAuthor.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
		Me.lnkMoreSoftwareFromAuthor.Location = New System.Drawing.Point(95, 12)
		Me.lnkMoreSoftwareFromAuthor.Name = "lnkMoreSoftwareFromAuthor"
		Me.lnkMoreSoftwareFromAuthor.Size = New System.Drawing.Size(194, 14)
		Me.lnkMoreSoftwareFromAuthor.TabIndex = 7
		Me.lnkMoreSoftwareFromAuthor.TabStop = True
		Me.lnkMoreSoftwareFromAuthor.Text = "&More Software from RentaZa"
		Me.ToolTip.SetToolTip(Me.lnkMoreSoftwareFromAuthor, "View more software from the author...")
		'
		'lnkReloadLanguage
		'
		Me.lnkReloadLanguage.BackColor = System.Drawing.Color.Transparent
		Me.lnkReloadLanguage.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
		Me.lnkReloadLanguage.LinkColor = System.Drawing.Color.Teal
		Me.lnkReloadLanguage.Location = New System.Drawing.Point(268, 12)
		Me.lnkReloadLanguage.Name = "lnkReloadLanguage"
		Me.lnkReloadLanguage.Size = New System.Drawing.Size(115, 14)
		Me.lnkReloadLanguage.TabIndex = 8
		Me.lnkReloadLanguage.TabStop = True
		Me.lnkReloadLanguage.Text = "&Reload Language"
		Me.lnkReloadLanguage.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ToolTip.SetToolTip(Me.lnkReloadLanguage, "Reload the currently loaded language")
		'
		'cmdStep2_LocationOriginal
		'
		Me.cmdStep2_LocationOriginal.Image = My.Resources.Resources.refresh
		Me.cmdStep2_LocationOriginal.Location = New System.Drawing.Point(473, 210)
		Me.cmdStep2_LocationOriginal.Name = "cmdStep2_LocationOriginal"
		Me.cmdStep2_LocationOriginal.Size = New System.Drawing.Size(35, 25)
		Me.cmdStep2_LocationOriginal.TabIndex = 8
		Me.ToolTip.SetToolTip(Me.cmdStep2_LocationOriginal, "Browse for the new location...")
		Me.cmdStep2_LocationOriginal.UseVisualStyleBackColor = True
		'
		'chkStep2_LocationDoNotCopy
		'
		Me.chkStep2_LocationDoNotCopy.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.chkStep2_LocationDoNotCopy.Location = New System.Drawing.Point(128, 239)
		Me.chkStep2_LocationDoNotCopy.Name = "chkStep2_LocationDoNotCopy"
		Me.chkStep2_LocationDoNotCopy.Size = New System.Drawing.Size(427, 17)
		Me.chkStep2_LocationDoNotCopy.TabIndex = 6
		Me.chkStep2_LocationDoNotCopy.Text = "&Don't copy Public and Default profiles to the new location"
		Me.ToolTip.SetToolTip(Me.chkStep2_LocationDoNotCopy, "If you only want the registry location changed, then enable this option")
		Me.chkStep2_LocationDoNotCopy.UseVisualStyleBackColor = True
		Me.chkStep2_LocationDoNotCopy.Visible = False
		'
		'cmdStep2_Location
		'
		Me.cmdStep2_Location.Image = My.Resources.Resources.folder
		Me.cmdStep2_Location.Location = New System.Drawing.Point(438, 210)
		Me.cmdStep2_Location.Name = "cmdStep2_Location"
		Me.cmdStep2_Location.Size = New System.Drawing.Size(35, 25)
		Me.cmdStep2_Location.TabIndex = 4
		Me.ToolTip.SetToolTip(Me.cmdStep2_Location, "Browse for the new location...")
		Me.cmdStep2_Location.UseVisualStyleBackColor = True
		'
		'chkStep1_Agree
		'
		Me.chkStep1_Agree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.chkStep1_Agree.AutoSize = True
		Me.chkStep1_Agree.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkStep1_Agree.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkStep1_Agree.ForeColor = System.Drawing.Color.Brown
		Me.chkStep1_Agree.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkStep1_Agree.Location = New System.Drawing.Point(413, 247)
		Me.chkStep1_Agree.Name = "chkStep1_Agree"
		Me.chkStep1_Agree.Size = New System.Drawing.Size(142, 17)
		Me.chkStep1_Agree.TabIndex = 3
		Me.chkStep1_Agree.Text = "I &agree to the above"
		Me.chkStep1_Agree.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip.SetToolTip(Me.chkStep1_Agree, "The disclaimer must be agreed to before continuing")
		Me.chkStep1_Agree.UseVisualStyleBackColor = True
		'
		'tmrAutomationBegin
		'
		Me.tmrAutomationBegin.Interval = 500
		'
		'tmrAutomationEnd
		'
		Me.tmrAutomationEnd.Interval = 2000
		'
		'graBottom
		'
		Me.graBottom.Body = ""
		Me.graBottom.BodyColor = System.Drawing.SystemColors.ControlText
		Me.graBottom.BorderColor = System.Drawing.Color.Black
		Me.graBottom.BorderHighlight = System.Drawing.SystemColors.ControlDark
		Me.graBottom.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
		Me.graBottom.Button1Text = "&Close"
		Me.graBottom.Button2Text = "&Next"
		Me.graBottom.Controls.Add(Me.lnkReloadLanguage)
		Me.graBottom.Controls.Add(Me.picAbout)
		Me.graBottom.Controls.Add(Me.lnkAbout)
		Me.graBottom.Controls.Add(Me.picMoreSoftwareFromAuthor)
		Me.graBottom.Controls.Add(Me.lnkMoreSoftwareFromAuthor)
		Me.graBottom.DisplayBottomBorder = False
		Me.graBottom.DisplayTopBorder = True
		Me.graBottom.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.graBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.graBottom.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
		Me.graBottom.HorizontalAlignment = System.Drawing.StringAlignment.Center
		Me.graBottom.Image = Nothing
		Me.graBottom.ImageOffsetX = 14
		Me.graBottom.ImageOffsetY = 11
		Me.graBottom.LeftColor = System.Drawing.SystemColors.Control
		Me.graBottom.Location = New System.Drawing.Point(0, 331)
		Me.graBottom.MiddleColor = System.Drawing.SystemColors.AppWorkspace
		Me.graBottom.Name = "graBottom"
		Me.graBottom.RightColor = System.Drawing.SystemColors.ControlLightLight
		Me.graBottom.Size = New System.Drawing.Size(566, 37)
		Me.graBottom.TabIndex = 0
		Me.graBottom.Text3D = False
		Me.graBottom.TextColor = System.Drawing.Color.Black
		Me.graBottom.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
		Me.graBottom.TextString = ""
		Me.graBottom.Title = ""
		Me.graBottom.TitleBodyOffsetX = 74
		Me.graBottom.TitleBodyOffsetY = 10
		Me.graBottom.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
		Me.graBottom.VerticalAlignment = System.Drawing.StringAlignment.Center
		'
		'picAbout
		'
		Me.picAbout.BackColor = System.Drawing.Color.Transparent
		Me.picAbout.Image = CType(resources.GetObject("picAbout.Image"), System.Drawing.Image)
		Me.picAbout.Location = New System.Drawing.Point(12, 11)
		Me.picAbout.Name = "picAbout"
		Me.picAbout.Size = New System.Drawing.Size(16, 16)
		Me.picAbout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picAbout.TabIndex = 4
		Me.picAbout.TabStop = False
		'
		'picMoreSoftwareFromAuthor
		'
		Me.picMoreSoftwareFromAuthor.BackColor = System.Drawing.Color.Transparent
		Me.picMoreSoftwareFromAuthor.Image = My.Resources.Resources.box_tall
		Me.picMoreSoftwareFromAuthor.Location = New System.Drawing.Point(76, 11)
		Me.picMoreSoftwareFromAuthor.Name = "picMoreSoftwareFromAuthor"
		Me.picMoreSoftwareFromAuthor.Size = New System.Drawing.Size(16, 16)
		Me.picMoreSoftwareFromAuthor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picMoreSoftwareFromAuthor.TabIndex = 6
		Me.picMoreSoftwareFromAuthor.TabStop = False
		'
		'graTop
		'
		Me.graTop.Body = "Change the location of where newly-created user accounts are stored."
		Me.graTop.BodyColor = System.Drawing.SystemColors.ControlText
		Me.graTop.BorderColor = System.Drawing.Color.Black
		Me.graTop.BorderHighlight = System.Drawing.SystemColors.ControlDark
		Me.graTop.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
		Me.graTop.DisplayBottomBorder = True
		Me.graTop.DisplayTopBorder = False
		Me.graTop.Dock = System.Windows.Forms.DockStyle.Top
		Me.graTop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.graTop.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
		Me.graTop.HighlightAlpha = 130
		Me.graTop.HorizontalAlignment = System.Drawing.StringAlignment.Center
		Me.graTop.Image = My.Resources.Resources.user_back
		Me.graTop.ImageOffsetX = 14
		Me.graTop.ImageOffsetY = 6
		Me.graTop.LeftColor = System.Drawing.Color.SteelBlue
		Me.graTop.Location = New System.Drawing.Point(0, 0)
		Me.graTop.MiddleColor = System.Drawing.Color.DeepSkyBlue
		Me.graTop.Name = "graTop"
		Me.graTop.PanelStyle = PR.Controls.GradientPanel.GradientStyle.Vista
		Me.graTop.RightColor = System.Drawing.Color.SteelBlue
		Me.graTop.Size = New System.Drawing.Size(566, 59)
		Me.graTop.TabIndex = 0
		Me.graTop.Text3D = False
		Me.graTop.TextColor = System.Drawing.Color.Black
		Me.graTop.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
		Me.graTop.TextString = ""
		Me.graTop.Title = "Change Location of Users Directory"
		Me.graTop.TitleBodyOffsetX = 74
		Me.graTop.TitleBodyOffsetY = 14
		Me.graTop.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
		Me.graTop.VerticalAlignment = System.Drawing.StringAlignment.Center
		'
		'graMain
		'
		Me.graMain.Body = ""
		Me.graMain.BodyColor = System.Drawing.SystemColors.ControlText
		Me.graMain.BorderColor = System.Drawing.Color.Black
		Me.graMain.BorderHighlight = System.Drawing.SystemColors.ControlDark
		Me.graMain.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
		Me.graMain.Controls.Add(Me.panelStep1)
		Me.graMain.Controls.Add(Me.panelStep3)
		Me.graMain.Controls.Add(Me.panelStep2)
		Me.graMain.DisplayBottomBorder = False
		Me.graMain.DisplayTopBorder = False
		Me.graMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.graMain.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.graMain.HorizontalAlignment = System.Drawing.StringAlignment.Center
		Me.graMain.Image = Nothing
		Me.graMain.ImageOffsetX = 14
		Me.graMain.ImageOffsetY = 11
		Me.graMain.LeftColor = System.Drawing.SystemColors.ControlLight
		Me.graMain.Location = New System.Drawing.Point(-3, 58)
		Me.graMain.MiddleColor = System.Drawing.SystemColors.AppWorkspace
		Me.graMain.Name = "graMain"
		Me.graMain.RightColor = System.Drawing.SystemColors.ControlLightLight
		Me.graMain.Size = New System.Drawing.Size(573, 274)
		Me.graMain.TabIndex = 1
		Me.graMain.Text3D = False
		Me.graMain.TextColor = System.Drawing.Color.Black
		Me.graMain.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
		Me.graMain.TextString = ""
		Me.graMain.Title = ""
		Me.graMain.TitleBodyOffsetX = 74
		Me.graMain.TitleBodyOffsetY = 10
		Me.graMain.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
		Me.graMain.VerticalAlignment = System.Drawing.StringAlignment.Center
		'
		'panelStep1
		'
		Me.panelStep1.BackColor = System.Drawing.Color.Transparent
		Me.panelStep1.Controls.Add(Me.labStep1_NoAdminRights)
		Me.panelStep1.Controls.Add(Me.chkStep1_Agree)
		Me.panelStep1.Controls.Add(Me.labStep1_Body)
		Me.panelStep1.Controls.Add(Me.picStep1_Image)
		Me.panelStep1.Controls.Add(Me.labStep1_Title)
		Me.panelStep1.Location = New System.Drawing.Point(6, 3)
		Me.panelStep1.Name = "panelStep1"
		Me.panelStep1.Size = New System.Drawing.Size(560, 267)
		Me.panelStep1.TabIndex = 4
		'
		'labStep1_Body
		'
		Me.labStep1_Body.Cursor = System.Windows.Forms.Cursors.Default
		Me.labStep1_Body.Location = New System.Drawing.Point(54, 37)
		Me.labStep1_Body.Name = "labStep1_Body"
		Me.labStep1_Body.Size = New System.Drawing.Size(480, 203)
		Me.labStep1_Body.TabIndex = 2
		Me.labStep1_Body.Text = resources.GetString("labStep1_Body.Text")
		'
		'picStep1_Image
		'
		Me.picStep1_Image.Image = My.Resources.Resources.sign_warning
		Me.picStep1_Image.Location = New System.Drawing.Point(9, 6)
		Me.picStep1_Image.Name = "picStep1_Image"
		Me.picStep1_Image.Size = New System.Drawing.Size(32, 32)
		Me.picStep1_Image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picStep1_Image.TabIndex = 1
		Me.picStep1_Image.TabStop = False
		'
		'labStep1_Title
		'
		Me.labStep1_Title.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.labStep1_Title.ForeColor = System.Drawing.SystemColors.ButtonShadow
		Me.labStep1_Title.Location = New System.Drawing.Point(45, 13)
		Me.labStep1_Title.Name = "labStep1_Title"
		Me.labStep1_Title.Size = New System.Drawing.Size(512, 19)
		Me.labStep1_Title.TabIndex = 0
		Me.labStep1_Title.Text = "Please Fully Read Before Continuing"
		'
		'panelStep3
		'
		Me.panelStep3.BackColor = System.Drawing.Color.Transparent
		Me.panelStep3.Controls.Add(Me.grpStep3_Progress)
		Me.panelStep3.Controls.Add(Me.labStep3_Body)
		Me.panelStep3.Controls.Add(Me.picStep3_Image)
		Me.panelStep3.Controls.Add(Me.labStep3_Title)
		Me.panelStep3.Location = New System.Drawing.Point(6, 3)
		Me.panelStep3.Name = "panelStep3"
		Me.panelStep3.Size = New System.Drawing.Size(560, 267)
		Me.panelStep3.TabIndex = 6
		'
		'grpStep3_Progress
		'
		Me.grpStep3_Progress.Controls.Add(Me.labStep3_Progress_WritingRegistryData)
		Me.grpStep3_Progress.Controls.Add(Me.picStep3_Progress_WritingRegistryData)
		Me.grpStep3_Progress.Controls.Add(Me.labStep3_Progress_CopyingPublicProfile)
		Me.grpStep3_Progress.Controls.Add(Me.picStep3_Progress_CopyingPublicProfile)
		Me.grpStep3_Progress.Controls.Add(Me.labStep3_Progress_CopyingDefaultProfile)
		Me.grpStep3_Progress.Controls.Add(Me.picStep3_Progress_CopyingDefaultProfile)
		Me.grpStep3_Progress.Location = New System.Drawing.Point(14, 194)
		Me.grpStep3_Progress.Name = "grpStep3_Progress"
		Me.grpStep3_Progress.Size = New System.Drawing.Size(532, 60)
		Me.grpStep3_Progress.TabIndex = 3
		Me.grpStep3_Progress.TabStop = False
		'
		'labStep3_Progress_WritingRegistryData
		'
		Me.labStep3_Progress_WritingRegistryData.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.labStep3_Progress_WritingRegistryData.Location = New System.Drawing.Point(376, 26)
		Me.labStep3_Progress_WritingRegistryData.Name = "labStep3_Progress_WritingRegistryData"
		Me.labStep3_Progress_WritingRegistryData.Size = New System.Drawing.Size(127, 13)
		Me.labStep3_Progress_WritingRegistryData.TabIndex = 5
		Me.labStep3_Progress_WritingRegistryData.Text = "Writing registry data"
		'
		'picStep3_Progress_WritingRegistryData
		'
		Me.picStep3_Progress_WritingRegistryData.Image = My.Resources.Resources.arrow_right_green_greyscale_faded
		Me.picStep3_Progress_WritingRegistryData.Location = New System.Drawing.Point(356, 25)
		Me.picStep3_Progress_WritingRegistryData.Name = "picStep3_Progress_WritingRegistryData"
		Me.picStep3_Progress_WritingRegistryData.Size = New System.Drawing.Size(16, 16)
		Me.picStep3_Progress_WritingRegistryData.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picStep3_Progress_WritingRegistryData.TabIndex = 4
		Me.picStep3_Progress_WritingRegistryData.TabStop = False
		'
		'labStep3_Progress_CopyingPublicProfile
		'
		Me.labStep3_Progress_CopyingPublicProfile.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.labStep3_Progress_CopyingPublicProfile.Location = New System.Drawing.Point(222, 26)
		Me.labStep3_Progress_CopyingPublicProfile.Name = "labStep3_Progress_CopyingPublicProfile"
		Me.labStep3_Progress_CopyingPublicProfile.Size = New System.Drawing.Size(127, 13)
		Me.labStep3_Progress_CopyingPublicProfile.TabIndex = 3
		Me.labStep3_Progress_CopyingPublicProfile.Text = "Copying Public data"
		'
		'picStep3_Progress_CopyingPublicProfile
		'
		Me.picStep3_Progress_CopyingPublicProfile.Image = My.Resources.Resources.arrow_right_green_greyscale_faded
		Me.picStep3_Progress_CopyingPublicProfile.Location = New System.Drawing.Point(202, 25)
		Me.picStep3_Progress_CopyingPublicProfile.Name = "picStep3_Progress_CopyingPublicProfile"
		Me.picStep3_Progress_CopyingPublicProfile.Size = New System.Drawing.Size(16, 16)
		Me.picStep3_Progress_CopyingPublicProfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picStep3_Progress_CopyingPublicProfile.TabIndex = 2
		Me.picStep3_Progress_CopyingPublicProfile.TabStop = False
		'
		'labStep3_Progress_CopyingDefaultProfile
		'
		Me.labStep3_Progress_CopyingDefaultProfile.ForeColor = System.Drawing.SystemColors.ControlDarkDark
		Me.labStep3_Progress_CopyingDefaultProfile.Location = New System.Drawing.Point(62, 26)
		Me.labStep3_Progress_CopyingDefaultProfile.Name = "labStep3_Progress_CopyingDefaultProfile"
		Me.labStep3_Progress_CopyingDefaultProfile.Size = New System.Drawing.Size(127, 13)
		Me.labStep3_Progress_CopyingDefaultProfile.TabIndex = 1
		Me.labStep3_Progress_CopyingDefaultProfile.Text = "Copying Default data"
		'
		'picStep3_Progress_CopyingDefaultProfile
		'
		Me.picStep3_Progress_CopyingDefaultProfile.Image = My.Resources.Resources.arrow_right_green_greyscale_faded
		Me.picStep3_Progress_CopyingDefaultProfile.Location = New System.Drawing.Point(42, 25)
		Me.picStep3_Progress_CopyingDefaultProfile.Name = "picStep3_Progress_CopyingDefaultProfile"
		Me.picStep3_Progress_CopyingDefaultProfile.Size = New System.Drawing.Size(16, 16)
		Me.picStep3_Progress_CopyingDefaultProfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picStep3_Progress_CopyingDefaultProfile.TabIndex = 0
		Me.picStep3_Progress_CopyingDefaultProfile.TabStop = False
		'
		'labStep3_Body
		'
		Me.labStep3_Body.Location = New System.Drawing.Point(54, 37)
		Me.labStep3_Body.Name = "labStep3_Body"
		Me.labStep3_Body.Size = New System.Drawing.Size(486, 149)
		Me.labStep3_Body.TabIndex = 2
		Me.labStep3_Body.Text = resources.GetString("labStep3_Body.Text")
		'
		'picStep3_Image
		'
		Me.picStep3_Image.Image = CType(resources.GetObject("picStep3_Image.Image"), System.Drawing.Image)
		Me.picStep3_Image.Location = New System.Drawing.Point(9, 6)
		Me.picStep3_Image.Name = "picStep3_Image"
		Me.picStep3_Image.Size = New System.Drawing.Size(32, 32)
		Me.picStep3_Image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picStep3_Image.TabIndex = 1
		Me.picStep3_Image.TabStop = False
		'
		'labStep3_Title
		'
		Me.labStep3_Title.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.labStep3_Title.ForeColor = System.Drawing.SystemColors.ButtonShadow
		Me.labStep3_Title.Location = New System.Drawing.Point(45, 13)
		Me.labStep3_Title.Name = "labStep3_Title"
		Me.labStep3_Title.Size = New System.Drawing.Size(512, 19)
		Me.labStep3_Title.TabIndex = 0
		Me.labStep3_Title.Text = "Please Wait..."
		'
		'panelStep2
		'
		Me.panelStep2.BackColor = System.Drawing.Color.Transparent
		Me.panelStep2.Controls.Add(Me.cmdStep2_LocationOriginal)
		Me.panelStep2.Controls.Add(Me.panelStep2_Body)
		Me.panelStep2.Controls.Add(Me.chkStep2_LocationDoNotCopy)
		Me.panelStep2.Controls.Add(Me.labStep2_Location)
		Me.panelStep2.Controls.Add(Me.cmdStep2_Location)
		Me.panelStep2.Controls.Add(Me.txtStep2_Location)
		Me.panelStep2.Controls.Add(Me.picStep2_Image)
		Me.panelStep2.Controls.Add(Me.labStep2_Title)
		Me.panelStep2.Location = New System.Drawing.Point(6, 3)
		Me.panelStep2.Name = "panelStep2"
		Me.panelStep2.Size = New System.Drawing.Size(560, 267)
		Me.panelStep2.TabIndex = 5
		'
		'panelStep2_Body
		'
		Me.panelStep2_Body.AutoScroll = True
		Me.panelStep2_Body.Controls.Add(Me.labStep2_Body)
		Me.panelStep2_Body.Location = New System.Drawing.Point(54, 37)
		Me.panelStep2_Body.Name = "panelStep2_Body"
		Me.panelStep2_Body.Size = New System.Drawing.Size(486, 156)
		Me.panelStep2_Body.TabIndex = 7
		'
		'labStep2_Body
		'
		Me.labStep2_Body.Dock = System.Windows.Forms.DockStyle.Top
		Me.labStep2_Body.Location = New System.Drawing.Point(0, 0)
		Me.labStep2_Body.Name = "labStep2_Body"
		Me.labStep2_Body.Size = New System.Drawing.Size(469, 170)
		Me.labStep2_Body.TabIndex = 2
		Me.labStep2_Body.Text = resources.GetString("labStep2_Body.Text")
		'
		'labStep2_Location
		'
		Me.labStep2_Location.Location = New System.Drawing.Point(11, 215)
		Me.labStep2_Location.Name = "labStep2_Location"
		Me.labStep2_Location.Size = New System.Drawing.Size(115, 13)
		Me.labStep2_Location.TabIndex = 5
		Me.labStep2_Location.Text = "New Location"
		Me.labStep2_Location.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtStep2_Location
		'
		Me.txtStep2_Location.Location = New System.Drawing.Point(128, 212)
		Me.txtStep2_Location.Name = "txtStep2_Location"
		Me.txtStep2_Location.Size = New System.Drawing.Size(308, 21)
		Me.txtStep2_Location.TabIndex = 3
		'
		'picStep2_Image
		'
		Me.picStep2_Image.Image = CType(resources.GetObject("picStep2_Image.Image"), System.Drawing.Image)
		Me.picStep2_Image.Location = New System.Drawing.Point(9, 6)
		Me.picStep2_Image.Name = "picStep2_Image"
		Me.picStep2_Image.Size = New System.Drawing.Size(32, 32)
		Me.picStep2_Image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picStep2_Image.TabIndex = 1
		Me.picStep2_Image.TabStop = False
		'
		'labStep2_Title
		'
		Me.labStep2_Title.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.labStep2_Title.ForeColor = System.Drawing.SystemColors.ButtonShadow
		Me.labStep2_Title.Location = New System.Drawing.Point(45, 13)
		Me.labStep2_Title.Name = "labStep2_Title"
		Me.labStep2_Title.Size = New System.Drawing.Size(512, 19)
		Me.labStep2_Title.TabIndex = 0
		Me.labStep2_Title.Text = "Select the New Location"
		'
		'labStep1_NoAdminRights
		'
		Me.labStep1_NoAdminRights.AutoSize = True
		Me.labStep1_NoAdminRights.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.labStep1_NoAdminRights.ForeColor = System.Drawing.Color.Red
		Me.labStep1_NoAdminRights.Location = New System.Drawing.Point(55, 243)
		Me.labStep1_NoAdminRights.Name = "labStep1_NoAdminRights"
		Me.labStep1_NoAdminRights.Size = New System.Drawing.Size(326, 16)
		Me.labStep1_NoAdminRights.TabIndex = 4
		Me.labStep1_NoAdminRights.Text = "Please restart Profile Locator with Admin Rights!"
		Me.labStep1_NoAdminRights.Visible = False
		'
		'Main
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(566, 368)
		Me.Controls.Add(Me.graBottom)
		Me.Controls.Add(Me.graTop)
		Me.Controls.Add(Me.graMain)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "Main"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Profile Relocator"
		Me.graBottom.ResumeLayout(False)
		Me.graBottom.PerformLayout()
		CType(Me.picAbout, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picMoreSoftwareFromAuthor, System.ComponentModel.ISupportInitialize).EndInit()
		Me.graMain.ResumeLayout(False)
		Me.panelStep1.ResumeLayout(False)
		Me.panelStep1.PerformLayout()
		CType(Me.picStep1_Image, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panelStep3.ResumeLayout(False)
		Me.panelStep3.PerformLayout()
		Me.grpStep3_Progress.ResumeLayout(False)
		Me.grpStep3_Progress.PerformLayout()
		CType(Me.picStep3_Progress_WritingRegistryData, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picStep3_Progress_CopyingPublicProfile, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picStep3_Progress_CopyingDefaultProfile, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picStep3_Image, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panelStep2.ResumeLayout(False)
		Me.panelStep2.PerformLayout()
		Me.panelStep2_Body.ResumeLayout(False)
		CType(Me.picStep2_Image, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents graTop As PR.Controls.GradientPanel
	Friend WithEvents graBottom As PR.Controls.GradientPanel
	Friend WithEvents graMain As PR.Controls.GradientPanel
	Friend WithEvents panelStep1 As System.Windows.Forms.Panel
	Friend WithEvents picStep1_Image As System.Windows.Forms.PictureBox
	Friend WithEvents labStep1_Title As System.Windows.Forms.Label
	Friend WithEvents labStep1_Body As System.Windows.Forms.Label
	Friend WithEvents chkStep1_Agree As System.Windows.Forms.CheckBox
	Friend WithEvents picAbout As System.Windows.Forms.PictureBox
	Friend WithEvents lnkAbout As System.Windows.Forms.LinkLabel
	Friend WithEvents picMoreSoftwareFromAuthor As System.Windows.Forms.PictureBox
	Friend WithEvents lnkMoreSoftwareFromAuthor As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkReloadLanguage As System.Windows.Forms.LinkLabel
	Friend WithEvents panelStep2 As System.Windows.Forms.Panel
	Friend WithEvents txtStep2_Location As System.Windows.Forms.TextBox
	Friend WithEvents labStep2_Body As System.Windows.Forms.Label
	Friend WithEvents picStep2_Image As System.Windows.Forms.PictureBox
	Friend WithEvents labStep2_Title As System.Windows.Forms.Label
	Friend WithEvents cmdStep2_Location As System.Windows.Forms.Button
	Friend WithEvents labStep2_Location As System.Windows.Forms.Label
	Friend WithEvents panelStep3 As System.Windows.Forms.Panel
	Friend WithEvents grpStep3_Progress As System.Windows.Forms.GroupBox
	Friend WithEvents labStep3_Body As System.Windows.Forms.Label
	Friend WithEvents picStep3_Image As System.Windows.Forms.PictureBox
	Friend WithEvents labStep3_Title As System.Windows.Forms.Label
	Friend WithEvents picStep3_Progress_CopyingDefaultProfile As System.Windows.Forms.PictureBox
	Friend WithEvents labStep3_Progress_CopyingDefaultProfile As System.Windows.Forms.Label
	Friend WithEvents labStep3_Progress_CopyingPublicProfile As System.Windows.Forms.Label
	Friend WithEvents picStep3_Progress_CopyingPublicProfile As System.Windows.Forms.PictureBox
	Friend WithEvents labStep3_Progress_WritingRegistryData As System.Windows.Forms.Label
	Friend WithEvents picStep3_Progress_WritingRegistryData As System.Windows.Forms.PictureBox
	Friend WithEvents chkStep2_LocationDoNotCopy As System.Windows.Forms.CheckBox
	Friend WithEvents panelStep2_Body As System.Windows.Forms.Panel
	Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
	Friend WithEvents cmdStep2_LocationOriginal As System.Windows.Forms.Button
	Friend WithEvents tmrAutomationBegin As System.Windows.Forms.Timer
    Friend WithEvents tmrAutomationEnd As System.Windows.Forms.Timer
    Friend WithEvents labStep1_NoAdminRights As System.Windows.Forms.Label
End Class
End Namespace
