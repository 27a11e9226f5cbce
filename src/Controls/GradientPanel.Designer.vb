Namespace Controls
    Partial Class GradientPanel
        Inherits System.Windows.Forms.Panel

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If (disposing) Then
                If (Not components Is Nothing) Then
                    components.Dispose()
                    TitleFont.Dispose()
                    gradientBackground.Dispose()
                    gradientHighlight.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private components As System.ComponentModel.IContainer

        <DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.Button2 = New System.Windows.Forms.Button()
            Me.Button3 = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'Button1
            '
            Me.Button1.BackColor = System.Drawing.Color.Transparent
            Me.Button1.Location = New System.Drawing.Point(0, 0)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(84, 24)
            Me.Button1.TabIndex = 0
            Me.Button1.UseVisualStyleBackColor = False
            Me.Button1.Visible = False
            '
            'Button2
            '
            Me.Button2.BackColor = System.Drawing.Color.Transparent
            Me.Button2.Location = New System.Drawing.Point(0, 0)
            Me.Button2.Name = "Button2"
            Me.Button2.Size = New System.Drawing.Size(84, 24)
            Me.Button2.TabIndex = 0
            Me.Button2.UseVisualStyleBackColor = False
            Me.Button2.Visible = False
            '
            'Button3
            '
            Me.Button3.BackColor = System.Drawing.Color.Transparent
            Me.Button3.Location = New System.Drawing.Point(0, 0)
            Me.Button3.Name = "Button3"
            Me.Button3.Size = New System.Drawing.Size(84, 24)
            Me.Button3.TabIndex = 0
            Me.Button3.UseVisualStyleBackColor = False
            Me.Button3.Visible = False
            '
            'GradientPanel
            '
            Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Size = New System.Drawing.Size(238, 38)
            Me.ResumeLayout(False)

        End Sub
        <System.ComponentModel.Browsable(False)>
        Public WithEvents Button1 As System.Windows.Forms.Button
        <System.ComponentModel.Browsable(False)>
        Public WithEvents Button2 As System.Windows.Forms.Button
        <System.ComponentModel.Browsable(False)>
        Public WithEvents Button3 As System.Windows.Forms.Button
    End Class
End Namespace
