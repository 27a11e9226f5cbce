Imports PR.Controls
Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Language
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Language))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdSelectLanguage = New System.Windows.Forms.Button()
        Me.graTranslationMode = New PR.Controls.GradientPanel()
        Me.cboLanguages = New PR.Controls.ImageComboBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackgroundImage = My.Resources.Resources.flag_generic
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.cboLanguages)
        Me.Panel1.Controls.Add(Me.cmdSelectLanguage)
        Me.Panel1.Location = New System.Drawing.Point(-1, -26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(239, 144)
        Me.Panel1.TabIndex = 8
        '
        'cmdSelectLanguage
        '
        Me.cmdSelectLanguage.Image = My.Resources.Resources.media_play_green
        Me.cmdSelectLanguage.Location = New System.Drawing.Point(190, 70)
        Me.cmdSelectLanguage.Name = "cmdSelectLanguage"
        Me.cmdSelectLanguage.Size = New System.Drawing.Size(36, 28)
        Me.cmdSelectLanguage.TabIndex = 6
        Me.cmdSelectLanguage.UseVisualStyleBackColor = True
        '
        'graTranslationMode
        '
        Me.graTranslationMode.Body = "Click here to enable Translation mode"
        Me.graTranslationMode.BodyColor = System.Drawing.Color.Black
        Me.graTranslationMode.BodyOffsetX = -16
        Me.graTranslationMode.BorderColor = System.Drawing.Color.Black
        Me.graTranslationMode.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graTranslationMode.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graTranslationMode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.graTranslationMode.DisplayBottomBorder = False
        Me.graTranslationMode.DisplayTopBorder = True
        Me.graTranslationMode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.graTranslationMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graTranslationMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.graTranslationMode.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.graTranslationMode.HighlightAlpha = 100
        Me.graTranslationMode.HighlightBottom = 0
        Me.graTranslationMode.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graTranslationMode.Image = Nothing
        Me.graTranslationMode.ImageOffsetX = 14
        Me.graTranslationMode.ImageOffsetY = 11
        Me.graTranslationMode.LeftColor = System.Drawing.Color.DarkRed
        Me.graTranslationMode.Location = New System.Drawing.Point(0, 118)
        Me.graTranslationMode.MiddleColor = System.Drawing.Color.Red
        Me.graTranslationMode.Name = "graTranslationMode"
        Me.graTranslationMode.PanelStyle = PR.Controls.GradientPanel.GradientStyle.Vista
        Me.graTranslationMode.RightColor = System.Drawing.Color.DarkRed
        Me.graTranslationMode.Size = New System.Drawing.Size(237, 24)
        Me.graTranslationMode.TabIndex = 9
        Me.graTranslationMode.Text3D = False
        Me.graTranslationMode.TextColor = System.Drawing.Color.Black
        Me.graTranslationMode.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.graTranslationMode.TextString = ""
        Me.graTranslationMode.Title = ""
        Me.graTranslationMode.TitleBodyOffsetX = 25
        Me.graTranslationMode.TitleBodyOffsetY = -13
        Me.graTranslationMode.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolTip.SetToolTip(Me.graTranslationMode, resources.GetString("graTranslationMode.ToolTip"))
        Me.graTranslationMode.VerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'cboLanguages
        '
        Me.cboLanguages.BackColor = System.Drawing.Color.White
        Me.cboLanguages.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboLanguages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguages.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLanguages.FormattingEnabled = True
        Me.cboLanguages.Location = New System.Drawing.Point(12, 73)
        Me.cboLanguages.Name = "cboLanguages"
        Me.cboLanguages.Size = New System.Drawing.Size(176, 22)
        Me.cboLanguages.TabIndex = 7
        '
        'Language
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(237, 142)
        Me.Controls.Add(Me.graTranslationMode)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Language"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Language"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboLanguages As PR.Controls.ImageComboBox
    Friend WithEvents cmdSelectLanguage As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents graTranslationMode As PR.Controls.GradientPanel
    Friend WithEvents ToolTip As ToolTip
End Class
End Namespace
