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
        Me.components = New System.ComponentModel.Container()
        Me.picHole = New System.Windows.Forms.PictureBox()
        Me.picHole2 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkMove = New System.Windows.Forms.CheckBox()
        Me.lblDn = New System.Windows.Forms.Label()
        Me.lblUp = New System.Windows.Forms.Label()
        Me.lblRgt = New System.Windows.Forms.Label()
        Me.lblLft = New System.Windows.Forms.Label()
        Me.lblControl = New System.Windows.Forms.Label()
        Me.TimerStart = New System.Windows.Forms.Timer(Me.components)
        Me.lblH1 = New System.Windows.Forms.Label()
        Me.lblH2 = New System.Windows.Forms.Label()
        Me.lblH3 = New System.Windows.Forms.Label()
        Me.lblH4 = New System.Windows.Forms.Label()
        Me.lblV1 = New System.Windows.Forms.Label()
        Me.lblV2 = New System.Windows.Forms.Label()
        Me.lblV3 = New System.Windows.Forms.Label()
        Me.lblV4 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.picUpDown = New System.Windows.Forms.PictureBox()
        CType(Me.picHole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHole2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.picUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picHole
        '
        Me.picHole.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picHole.BackColor = System.Drawing.Color.Lime
        Me.picHole.Location = New System.Drawing.Point(31, 286)
        Me.picHole.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picHole.Name = "picHole"
        Me.picHole.Size = New System.Drawing.Size(345, 187)
        Me.picHole.TabIndex = 0
        Me.picHole.TabStop = False
        Me.picHole.Visible = False
        '
        'picHole2
        '
        Me.picHole2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picHole2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.picHole2.Location = New System.Drawing.Point(31, 491)
        Me.picHole2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picHole2.Name = "picHole2"
        Me.picHole2.Size = New System.Drawing.Size(345, 86)
        Me.picHole2.TabIndex = 1
        Me.picHole2.TabStop = False
        Me.picHole2.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkMove)
        Me.Panel1.Controls.Add(Me.lblDn)
        Me.Panel1.Controls.Add(Me.lblUp)
        Me.Panel1.Controls.Add(Me.lblRgt)
        Me.Panel1.Controls.Add(Me.lblLft)
        Me.Panel1.Controls.Add(Me.lblControl)
        Me.Panel1.Location = New System.Drawing.Point(206, 9)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(170, 82)
        Me.Panel1.TabIndex = 2
        Me.Panel1.Visible = False
        '
        'chkMove
        '
        Me.chkMove.AutoSize = True
        Me.chkMove.Checked = True
        Me.chkMove.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMove.Location = New System.Drawing.Point(108, 10)
        Me.chkMove.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkMove.Name = "chkMove"
        Me.chkMove.Size = New System.Drawing.Size(56, 19)
        Me.chkMove.TabIndex = 7
        Me.chkMove.Text = "Move"
        Me.chkMove.UseVisualStyleBackColor = True
        '
        'lblDn
        '
        Me.lblDn.AutoSize = True
        Me.lblDn.Location = New System.Drawing.Point(77, 20)
        Me.lblDn.Name = "lblDn"
        Me.lblDn.Size = New System.Drawing.Size(13, 15)
        Me.lblDn.TabIndex = 5
        Me.lblDn.Text = "v"
        '
        'lblUp
        '
        Me.lblUp.AutoSize = True
        Me.lblUp.Location = New System.Drawing.Point(75, 4)
        Me.lblUp.Name = "lblUp"
        Me.lblUp.Size = New System.Drawing.Size(15, 15)
        Me.lblUp.TabIndex = 4
        Me.lblUp.Text = "^"
        '
        'lblRgt
        '
        Me.lblRgt.AutoSize = True
        Me.lblRgt.Location = New System.Drawing.Point(90, 9)
        Me.lblRgt.Name = "lblRgt"
        Me.lblRgt.Size = New System.Drawing.Size(15, 15)
        Me.lblRgt.TabIndex = 3
        Me.lblRgt.Text = ">"
        '
        'lblLft
        '
        Me.lblLft.AutoSize = True
        Me.lblLft.Location = New System.Drawing.Point(62, 9)
        Me.lblLft.Name = "lblLft"
        Me.lblLft.Size = New System.Drawing.Size(15, 15)
        Me.lblLft.TabIndex = 2
        Me.lblLft.Text = "<"
        '
        'lblControl
        '
        Me.lblControl.AutoSize = True
        Me.lblControl.Location = New System.Drawing.Point(4, 10)
        Me.lblControl.Name = "lblControl"
        Me.lblControl.Size = New System.Drawing.Size(29, 15)
        Me.lblControl.TabIndex = 1
        Me.lblControl.Text = "Play"
        '
        'TimerStart
        '
        '
        'lblH1
        '
        Me.lblH1.BackColor = System.Drawing.Color.Transparent
        Me.lblH1.Font = New System.Drawing.Font("Arial Narrow", 22.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.lblH1.ForeColor = System.Drawing.Color.White
        Me.lblH1.Location = New System.Drawing.Point(57, 115)
        Me.lblH1.Name = "lblH1"
        Me.lblH1.Size = New System.Drawing.Size(113, 35)
        Me.lblH1.TabIndex = 4
        Me.lblH1.Text = "Heading"
        '
        'lblH2
        '
        Me.lblH2.BackColor = System.Drawing.Color.Transparent
        Me.lblH2.Font = New System.Drawing.Font("Arial Narrow", 22.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.lblH2.ForeColor = System.Drawing.Color.White
        Me.lblH2.Location = New System.Drawing.Point(57, 161)
        Me.lblH2.Name = "lblH2"
        Me.lblH2.Size = New System.Drawing.Size(113, 35)
        Me.lblH2.TabIndex = 5
        Me.lblH2.Text = "Heading"
        '
        'lblH3
        '
        Me.lblH3.BackColor = System.Drawing.Color.Transparent
        Me.lblH3.Font = New System.Drawing.Font("Arial Narrow", 22.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.lblH3.ForeColor = System.Drawing.Color.White
        Me.lblH3.Location = New System.Drawing.Point(57, 208)
        Me.lblH3.Name = "lblH3"
        Me.lblH3.Size = New System.Drawing.Size(113, 35)
        Me.lblH3.TabIndex = 6
        Me.lblH3.Text = "Heading"
        '
        'lblH4
        '
        Me.lblH4.BackColor = System.Drawing.Color.Transparent
        Me.lblH4.Font = New System.Drawing.Font("Arial Narrow", 22.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.lblH4.ForeColor = System.Drawing.Color.White
        Me.lblH4.Location = New System.Drawing.Point(57, 250)
        Me.lblH4.Name = "lblH4"
        Me.lblH4.Size = New System.Drawing.Size(113, 35)
        Me.lblH4.TabIndex = 7
        Me.lblH4.Text = "Heading"
        '
        'lblV1
        '
        Me.lblV1.BackColor = System.Drawing.Color.Transparent
        Me.lblV1.Font = New System.Drawing.Font("Arial Narrow", 22.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.lblV1.ForeColor = System.Drawing.Color.Silver
        Me.lblV1.Location = New System.Drawing.Point(206, 116)
        Me.lblV1.Name = "lblV1"
        Me.lblV1.Size = New System.Drawing.Size(66, 35)
        Me.lblV1.TabIndex = 8
        Me.lblV1.Text = "Val1"
        '
        'lblV2
        '
        Me.lblV2.BackColor = System.Drawing.Color.Transparent
        Me.lblV2.Font = New System.Drawing.Font("Arial Narrow", 22.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.lblV2.ForeColor = System.Drawing.Color.Silver
        Me.lblV2.Location = New System.Drawing.Point(210, 161)
        Me.lblV2.Name = "lblV2"
        Me.lblV2.Size = New System.Drawing.Size(66, 35)
        Me.lblV2.TabIndex = 9
        Me.lblV2.Text = "Val1"
        '
        'lblV3
        '
        Me.lblV3.BackColor = System.Drawing.Color.Transparent
        Me.lblV3.Font = New System.Drawing.Font("Arial Narrow", 22.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.lblV3.ForeColor = System.Drawing.Color.Silver
        Me.lblV3.Location = New System.Drawing.Point(210, 208)
        Me.lblV3.Name = "lblV3"
        Me.lblV3.Size = New System.Drawing.Size(66, 35)
        Me.lblV3.TabIndex = 10
        Me.lblV3.Text = "Val1"
        '
        'lblV4
        '
        Me.lblV4.BackColor = System.Drawing.Color.Transparent
        Me.lblV4.Font = New System.Drawing.Font("Arial Narrow", 22.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.lblV4.ForeColor = System.Drawing.Color.Silver
        Me.lblV4.Location = New System.Drawing.Point(206, 250)
        Me.lblV4.Name = "lblV4"
        Me.lblV4.Size = New System.Drawing.Size(66, 35)
        Me.lblV4.TabIndex = 11
        Me.lblV4.Text = "Val1"
        '
        'Timer1
        '
        '
        'Timer2
        '
        '
        'Timer3
        '
        '
        'Timer4
        '
        '
        'Timer5
        '
        '
        'TimerRefresh
        '
        '
        'picUpDown
        '
        Me.picUpDown.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picUpDown.BackColor = System.Drawing.Color.Transparent
        Me.picUpDown.Location = New System.Drawing.Point(327, 230)
        Me.picUpDown.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picUpDown.Name = "picUpDown"
        Me.picUpDown.Size = New System.Drawing.Size(49, 55)
        Me.picUpDown.TabIndex = 8
        Me.picUpDown.TabStop = False
        Me.picUpDown.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(405, 599)
        Me.Controls.Add(Me.lblV4)
        Me.Controls.Add(Me.lblH4)
        Me.Controls.Add(Me.lblV3)
        Me.Controls.Add(Me.lblH3)
        Me.Controls.Add(Me.lblV2)
        Me.Controls.Add(Me.lblH2)
        Me.Controls.Add(Me.picUpDown)
        Me.Controls.Add(Me.lblV1)
        Me.Controls.Add(Me.lblH1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.picHole2)
        Me.Controls.Add(Me.picHole)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Form1"
        Me.Text = "ppPuttFrame"
        CType(Me.picHole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHole2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picHole As System.Windows.Forms.PictureBox
    Friend WithEvents picHole2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDn As System.Windows.Forms.Label
    Friend WithEvents lblUp As System.Windows.Forms.Label
    Friend WithEvents lblRgt As System.Windows.Forms.Label
    Friend WithEvents lblLft As System.Windows.Forms.Label
    Friend WithEvents lblControl As System.Windows.Forms.Label
    Friend WithEvents chkMove As System.Windows.Forms.CheckBox
    Friend WithEvents TimerStart As System.Windows.Forms.Timer
    Friend WithEvents lblH1 As System.Windows.Forms.Label
    Friend WithEvents lblH2 As System.Windows.Forms.Label
    Friend WithEvents lblH3 As System.Windows.Forms.Label
    Friend WithEvents lblH4 As System.Windows.Forms.Label
    Friend WithEvents lblV1 As System.Windows.Forms.Label
    Friend WithEvents lblV2 As System.Windows.Forms.Label
    Friend WithEvents lblV3 As System.Windows.Forms.Label
    Friend WithEvents lblV4 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents TimerRefresh As System.Windows.Forms.Timer
    Friend WithEvents picUpDown As System.Windows.Forms.PictureBox

End Class
