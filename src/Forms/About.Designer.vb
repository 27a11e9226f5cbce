Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.labDisclaimer = New System.Windows.Forms.Label()
        Me.labVersion = New System.Windows.Forms.Label()
        Me.labCompilationDate = New System.Windows.Forms.Label()
        Me.labDonation = New System.Windows.Forms.Label()
        Me.picDonation = New System.Windows.Forms.PictureBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnkLanguage = New System.Windows.Forms.LinkLabel()
        Me.lnkWebsite = New System.Windows.Forms.LinkLabel()
        Me.lnkTwitter = New System.Windows.Forms.LinkLabel()
        Me.lnkForum = New System.Windows.Forms.LinkLabel()
        Me.graBottom = New PR.Controls.GradientPanel()
        Me.picLanguage = New System.Windows.Forms.PictureBox()
        Me.graTop = New PR.Controls.GradientPanel()
        CType(Me.picDonation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.graBottom.SuspendLayout()
        CType(Me.picLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labDisclaimer
        '
        Me.labDisclaimer.Location = New System.Drawing.Point(12, 84)
        Me.labDisclaimer.Name = "labDisclaimer"
        Me.labDisclaimer.Size = New System.Drawing.Size(355, 63)
        Me.labDisclaimer.TabIndex = 2
        Me.labDisclaimer.Text = resources.GetString("labDisclaimer.Text")
        '
        'labVersion
        '
        Me.labVersion.AutoSize = True
        Me.labVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVersion.Location = New System.Drawing.Point(12, 68)
        Me.labVersion.Name = "labVersion"
        Me.labVersion.Size = New System.Drawing.Size(38, 13)
        Me.labVersion.TabIndex = 3
        Me.labVersion.Text = "v1.00"
        Me.ToolTip.SetToolTip(Me.labVersion, "The version of this build")
        '
        'labCompilationDate
        '
        Me.labCompilationDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labCompilationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCompilationDate.Location = New System.Drawing.Point(187, 68)
        Me.labCompilationDate.Name = "labCompilationDate"
        Me.labCompilationDate.Size = New System.Drawing.Size(176, 13)
        Me.labCompilationDate.TabIndex = 4
        Me.labCompilationDate.Text = "26th October, 2014."
        Me.labCompilationDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labCompilationDate, "The date this build was compiled")
        '
        'labDonation
        '
        Me.labDonation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labDonation.Location = New System.Drawing.Point(93, 186)
        Me.labDonation.Name = "labDonation"
        Me.labDonation.Size = New System.Drawing.Size(279, 43)
        Me.labDonation.TabIndex = 6
        Me.labDonation.Text = "If you find {1} useful, please consider making a donation by clicking on the PayPa" & _
    "l image."
        '
        'picDonation
        '
        Me.picDonation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDonation.Image = My.Resources.Resources.Paypal
        Me.picDonation.Location = New System.Drawing.Point(16, 178)
        Me.picDonation.Name = "picDonation"
        Me.picDonation.Size = New System.Drawing.Size(73, 44)
        Me.picDonation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDonation.TabIndex = 5
        Me.picDonation.TabStop = False
        Me.ToolTip.SetToolTip(Me.picDonation, "Click to make a donation...")
        '
        'lnkLanguage
        '
        Me.lnkLanguage.AutoEllipsis = True
        Me.lnkLanguage.BackColor = System.Drawing.Color.Transparent
        Me.lnkLanguage.Enabled = False
        Me.lnkLanguage.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkLanguage.Location = New System.Drawing.Point(39, 13)
        Me.lnkLanguage.Name = "lnkLanguage"
        Me.lnkLanguage.Size = New System.Drawing.Size(243, 14)
        Me.lnkLanguage.TabIndex = 4
        Me.lnkLanguage.TabStop = True
        Me.lnkLanguage.Text = "Language: none"
        Me.ToolTip.SetToolTip(Me.lnkLanguage, "The currently active language. Click to view its information...")
        '
        'lnkWebsite
        '
        Me.lnkWebsite.AutoSize = True
        Me.lnkWebsite.Location = New System.Drawing.Point(12, 148)
        Me.lnkWebsite.Name = "lnkWebsite"
        Me.lnkWebsite.Size = New System.Drawing.Size(111, 13)
        Me.lnkWebsite.TabIndex = 7
        Me.lnkWebsite.TabStop = True
        Me.lnkWebsite.Text = "www.IxveMex.example"
        '
        'lnkTwitter
        '
        Me.lnkTwitter.AutoSize = True
        Me.lnkTwitter.Location = New System.Drawing.Point(249, 148)
        Me.lnkTwitter.Name = "lnkTwitter"
        Me.lnkTwitter.Size = New System.Drawing.Size(114, 13)
        Me.lnkTwitter.TabIndex = 8
        Me.lnkTwitter.TabStop = True
        Me.lnkTwitter.Text = "Twitter.com/IxveMex"
        '
        'lnkForum
        '
        Me.lnkForum.AutoSize = True
        Me.lnkForum.Location = New System.Drawing.Point(165, 148)
        Me.lnkForum.Name = "lnkForum"
        Me.lnkForum.Size = New System.Drawing.Size(37, 13)
        Me.lnkForum.TabIndex = 9
        Me.lnkForum.TabStop = True
        Me.lnkForum.Text = "Forum"
        '
        'graBottom
        '
        Me.graBottom.Body = ""
        Me.graBottom.BodyColor = System.Drawing.SystemColors.ControlText
        Me.graBottom.BorderColor = System.Drawing.Color.Black
        Me.graBottom.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graBottom.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graBottom.Button1Text = "Close"
        Me.graBottom.Controls.Add(Me.picLanguage)
        Me.graBottom.Controls.Add(Me.lnkLanguage)
        Me.graBottom.DisplayBottomBorder = False
        Me.graBottom.DisplayTopBorder = False
        Me.graBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.graBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graBottom.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.graBottom.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graBottom.Image = Nothing
        Me.graBottom.ImageOffsetX = 14
        Me.graBottom.ImageOffsetY = 11
        Me.graBottom.LeftColor = System.Drawing.SystemColors.ControlLightLight
        Me.graBottom.Location = New System.Drawing.Point(0, 232)
        Me.graBottom.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graBottom.Name = "graBottom"
        Me.graBottom.RightColor = System.Drawing.Color.LightGray
        Me.graBottom.Size = New System.Drawing.Size(375, 37)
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
        'picLanguage
        '
        Me.picLanguage.BackColor = System.Drawing.Color.Transparent
        Me.picLanguage.Image = My.Resources.Resources.flag_generic1
        Me.picLanguage.Location = New System.Drawing.Point(21, 12)
        Me.picLanguage.Name = "picLanguage"
        Me.picLanguage.Size = New System.Drawing.Size(16, 16)
        Me.picLanguage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLanguage.TabIndex = 5
        Me.picLanguage.TabStop = False
        '
        'graTop
        '
        Me.graTop.Body = "Change the location of the user profiles."
        Me.graTop.BodyColor = System.Drawing.SystemColors.ControlText
        Me.graTop.BorderColor = System.Drawing.Color.Black
        Me.graTop.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graTop.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graTop.DisplayBottomBorder = False
        Me.graTop.DisplayTopBorder = False
        Me.graTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.graTop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graTop.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.graTop.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graTop.Image = My.Resources.Resources.user_back
        Me.graTop.ImageOffsetX = 14
        Me.graTop.ImageOffsetY = 9
        Me.graTop.LeftColor = System.Drawing.Color.LightGray
        Me.graTop.Location = New System.Drawing.Point(0, 0)
        Me.graTop.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graTop.Name = "graTop"
        Me.graTop.RightColor = System.Drawing.Color.White
        Me.graTop.Size = New System.Drawing.Size(375, 63)
        Me.graTop.TabIndex = 0
        Me.graTop.Text3D = False
        Me.graTop.TextColor = System.Drawing.Color.Black
        Me.graTop.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.graTop.TextString = ""
        Me.graTop.Title = "Profile Relocator"
        Me.graTop.TitleBodyOffsetX = 74
        Me.graTop.TitleBodyOffsetY = 15
        Me.graTop.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graTop.VerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(375, 269)
        Me.Controls.Add(Me.lnkForum)
        Me.Controls.Add(Me.lnkTwitter)
        Me.Controls.Add(Me.lnkWebsite)
        Me.Controls.Add(Me.labDonation)
        Me.Controls.Add(Me.picDonation)
        Me.Controls.Add(Me.labCompilationDate)
        Me.Controls.Add(Me.labVersion)
        Me.Controls.Add(Me.labDisclaimer)
        Me.Controls.Add(Me.graBottom)
        Me.Controls.Add(Me.graTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        CType(Me.picDonation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.graBottom.ResumeLayout(False)
        Me.graBottom.PerformLayout()
        CType(Me.picLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents graTop As PR.Controls.GradientPanel
    Friend WithEvents graBottom As PR.Controls.GradientPanel
    Friend WithEvents labDisclaimer As System.Windows.Forms.Label
    Friend WithEvents labVersion As System.Windows.Forms.Label
    Friend WithEvents labCompilationDate As System.Windows.Forms.Label
    Friend WithEvents picDonation As System.Windows.Forms.PictureBox
    Friend WithEvents labDonation As System.Windows.Forms.Label
    Friend WithEvents lnkLanguage As System.Windows.Forms.LinkLabel
    Friend WithEvents picLanguage As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lnkWebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTwitter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkForum As System.Windows.Forms.LinkLabel
End Class
End Namespace
