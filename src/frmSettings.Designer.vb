<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Me.cboLine1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkOnTop = New System.Windows.Forms.CheckBox()
        Me.chkScreenHoles = New System.Windows.Forms.CheckBox()
        Me.chkDisplayHoles = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkMove = New System.Windows.Forms.CheckBox()
        Me.lblDn = New System.Windows.Forms.Label()
        Me.lblUp = New System.Windows.Forms.Label()
        Me.lblRgt = New System.Windows.Forms.Label()
        Me.lblLft = New System.Windows.Forms.Label()
        Me.lblControl = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtStimp = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtMinReportHgt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLevelText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtStraightText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMinReportBrk = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkSuppressArrow = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboLine1
        '
        Me.cboLine1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLine1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.cboLine1.FormattingEnabled = True
        Me.cboLine1.Location = New System.Drawing.Point(140, 9)
        Me.cboLine1.Name = "cboLine1"
        Me.cboLine1.Size = New System.Drawing.Size(248, 29)
        Me.cboLine1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Configuration Set"
        '
        'chkOnTop
        '
        Me.chkOnTop.AutoSize = True
        Me.chkOnTop.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkOnTop.Location = New System.Drawing.Point(25, 223)
        Me.chkOnTop.Name = "chkOnTop"
        Me.chkOnTop.Size = New System.Drawing.Size(162, 25)
        Me.chkOnTop.TabIndex = 2
        Me.chkOnTop.Text = "Force AlwaysonTop"
        Me.chkOnTop.UseVisualStyleBackColor = True
        '
        'chkScreenHoles
        '
        Me.chkScreenHoles.AutoSize = True
        Me.chkScreenHoles.Checked = True
        Me.chkScreenHoles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkScreenHoles.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkScreenHoles.Location = New System.Drawing.Point(25, 249)
        Me.chkScreenHoles.Name = "chkScreenHoles"
        Me.chkScreenHoles.Size = New System.Drawing.Size(169, 25)
        Me.chkScreenHoles.TabIndex = 3
        Me.chkScreenHoles.Text = "Enable Screen Holes"
        Me.chkScreenHoles.UseVisualStyleBackColor = True
        '
        'chkDisplayHoles
        '
        Me.chkDisplayHoles.AutoSize = True
        Me.chkDisplayHoles.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkDisplayHoles.Location = New System.Drawing.Point(25, 279)
        Me.chkDisplayHoles.Name = "chkDisplayHoles"
        Me.chkDisplayHoles.Size = New System.Drawing.Size(123, 25)
        Me.chkDisplayHoles.TabIndex = 4
        Me.chkDisplayHoles.Text = "Display Holes"
        Me.chkDisplayHoles.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkMove)
        Me.Panel1.Controls.Add(Me.lblDn)
        Me.Panel1.Controls.Add(Me.lblUp)
        Me.Panel1.Controls.Add(Me.lblRgt)
        Me.Panel1.Controls.Add(Me.lblLft)
        Me.Panel1.Controls.Add(Me.lblControl)
        Me.Panel1.Location = New System.Drawing.Point(232, 238)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(213, 55)
        Me.Panel1.TabIndex = 5
        '
        'chkMove
        '
        Me.chkMove.AutoSize = True
        Me.chkMove.Checked = True
        Me.chkMove.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMove.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkMove.Location = New System.Drawing.Point(115, 12)
        Me.chkMove.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkMove.Name = "chkMove"
        Me.chkMove.Size = New System.Drawing.Size(68, 25)
        Me.chkMove.TabIndex = 7
        Me.chkMove.Text = "Move"
        Me.chkMove.UseVisualStyleBackColor = True
        '
        'lblDn
        '
        Me.lblDn.AutoSize = True
        Me.lblDn.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.lblDn.Location = New System.Drawing.Point(77, 25)
        Me.lblDn.Name = "lblDn"
        Me.lblDn.Size = New System.Drawing.Size(18, 21)
        Me.lblDn.TabIndex = 5
        Me.lblDn.Text = "v"
        '
        'lblUp
        '
        Me.lblUp.AutoSize = True
        Me.lblUp.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.lblUp.Location = New System.Drawing.Point(75, 1)
        Me.lblUp.Name = "lblUp"
        Me.lblUp.Size = New System.Drawing.Size(21, 21)
        Me.lblUp.TabIndex = 4
        Me.lblUp.Text = "^"
        '
        'lblRgt
        '
        Me.lblRgt.AutoSize = True
        Me.lblRgt.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.lblRgt.Location = New System.Drawing.Point(90, 9)
        Me.lblRgt.Name = "lblRgt"
        Me.lblRgt.Size = New System.Drawing.Size(21, 21)
        Me.lblRgt.TabIndex = 3
        Me.lblRgt.Text = ">"
        '
        'lblLft
        '
        Me.lblLft.AutoSize = True
        Me.lblLft.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.lblLft.Location = New System.Drawing.Point(59, 9)
        Me.lblLft.Name = "lblLft"
        Me.lblLft.Size = New System.Drawing.Size(21, 21)
        Me.lblLft.TabIndex = 2
        Me.lblLft.Text = "<"
        '
        'lblControl
        '
        Me.lblControl.AutoSize = True
        Me.lblControl.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.lblControl.Location = New System.Drawing.Point(4, 10)
        Me.lblControl.Name = "lblControl"
        Me.lblControl.Size = New System.Drawing.Size(39, 21)
        Me.lblControl.TabIndex = 1
        Me.lblControl.Text = "Play"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(29, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Stimp Value"
        '
        'txtStimp
        '
        Me.txtStimp.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtStimp.Location = New System.Drawing.Point(140, 44)
        Me.txtStimp.Name = "txtStimp"
        Me.txtStimp.Size = New System.Drawing.Size(75, 29)
        Me.txtStimp.TabIndex = 7
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(393, 8)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(74, 30)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtMinReportHgt
        '
        Me.txtMinReportHgt.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtMinReportHgt.Location = New System.Drawing.Point(140, 79)
        Me.txtMinReportHgt.Name = "txtMinReportHgt"
        Me.txtMinReportHgt.Size = New System.Drawing.Size(75, 29)
        Me.txtMinReportHgt.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(29, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 15)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Min Reportable Hgt"
        '
        'txtLevelText
        '
        Me.txtLevelText.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtLevelText.Location = New System.Drawing.Point(313, 78)
        Me.txtLevelText.Name = "txtLevelText"
        Me.txtLevelText.Size = New System.Drawing.Size(75, 29)
        Me.txtLevelText.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(233, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 15)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Level Label"
        '
        'txtStraightText
        '
        Me.txtStraightText.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtStraightText.Location = New System.Drawing.Point(313, 113)
        Me.txtStraightText.Name = "txtStraightText"
        Me.txtStraightText.Size = New System.Drawing.Size(75, 29)
        Me.txtStraightText.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(232, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 15)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Straight Label"
        '
        'txtMinReportBrk
        '
        Me.txtMinReportBrk.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.txtMinReportBrk.Location = New System.Drawing.Point(140, 114)
        Me.txtMinReportBrk.Name = "txtMinReportBrk"
        Me.txtMinReportBrk.Size = New System.Drawing.Size(75, 29)
        Me.txtMinReportBrk.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(29, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 15)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Min Reportable Brk"
        '
        'chkSuppressArrow
        '
        Me.chkSuppressArrow.AutoSize = True
        Me.chkSuppressArrow.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.chkSuppressArrow.Location = New System.Drawing.Point(32, 149)
        Me.chkSuppressArrow.Name = "chkSuppressArrow"
        Me.chkSuppressArrow.Size = New System.Drawing.Size(211, 25)
        Me.chkSuppressArrow.TabIndex = 17
        Me.chkSuppressArrow.Text = "Suppress Up/Down Arrow"
        Me.chkSuppressArrow.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(482, 335)
        Me.Controls.Add(Me.chkSuppressArrow)
        Me.Controls.Add(Me.txtStraightText)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtMinReportBrk)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtLevelText)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtMinReportHgt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtStimp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkDisplayHoles)
        Me.Controls.Add(Me.chkScreenHoles)
        Me.Controls.Add(Me.chkOnTop)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboLine1)
        Me.Name = "frmSettings"
        Me.Text = "frmSettings"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cboLine1 As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents chkOnTop As CheckBox
    Friend WithEvents chkScreenHoles As CheckBox
    Friend WithEvents chkDisplayHoles As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents chkMove As CheckBox
    Friend WithEvents lblDn As Label
    Friend WithEvents lblUp As Label
    Friend WithEvents lblRgt As Label
    Friend WithEvents lblLft As Label
    Friend WithEvents lblControl As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtStimp As TextBox
    Friend WithEvents btnSave As Button
    Friend WithEvents txtMinReportHgt As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtLevelText As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtStraightText As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtMinReportBrk As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents chkSuppressArrow As CheckBox


End Class
