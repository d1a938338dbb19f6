<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseEntryForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseEntryForm))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SNLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AppNameTextBox = New System.Windows.Forms.TextBox()
        Me.SerialNumberTextBox = New System.Windows.Forms.TextBox()
        Me.ProductIDTextBox = New System.Windows.Forms.TextBox()
        Me.EngineLicenseCodeTextBox = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CancelLicenseButton = New System.Windows.Forms.Button()
        Me.Engine2LicenseCodeTextBox = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.LicenseAgreementPanel = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LicenseAgreementTextBox = New System.Windows.Forms.TextBox()
        Me.AppLicenseCodeTextBox = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.EnginePanel = New System.Windows.Forms.Panel()
        Me.SecondEnginePanel = New System.Windows.Forms.Panel()
        Me.AppPanel = New System.Windows.Forms.Panel()
        Me.CustomerPanel = New System.Windows.Forms.Panel()
        Me.CustomerTextBox = New System.Windows.Forms.TextBox()
        Me.HWLabel = New System.Windows.Forms.Label()
        Me.HWTextBox = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.LicenseAgreementPanel.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.EnginePanel.SuspendLayout()
        Me.SecondEnginePanel.SuspendLayout()
        Me.AppPanel.SuspendLayout()
        Me.CustomerPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(93, 298)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(583, 34)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Please copy the information below into the e-mail you will be sending to Melbevia " & _
            "Technical Support asking for an activation code for your new software.  You will " & _
            "then be able to type the information back into the boxes provided."
        '
        'SNLabel
        '
        Me.SNLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SNLabel.Location = New System.Drawing.Point(3, 195)
        Me.SNLabel.Name = "SNLabel"
        Me.SNLabel.Size = New System.Drawing.Size(591, 32)
        Me.SNLabel.TabIndex = 13
        Me.SNLabel.Text = "Serial Number:"
        Me.SNLabel.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(3, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Product ID:"
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(3, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Engine 1 License Code:"
        Me.Label5.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(591, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Program Name:"
        '
        'AppNameTextBox
        '
        Me.AppNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AppNameTextBox.Location = New System.Drawing.Point(3, 22)
        Me.AppNameTextBox.Name = "AppNameTextBox"
        Me.AppNameTextBox.ReadOnly = True
        Me.AppNameTextBox.Size = New System.Drawing.Size(591, 20)
        Me.AppNameTextBox.TabIndex = 0
        '
        'SerialNumberTextBox
        '
        Me.SerialNumberTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SerialNumberTextBox.Location = New System.Drawing.Point(3, 209)
        Me.SerialNumberTextBox.Name = "SerialNumberTextBox"
        Me.SerialNumberTextBox.ReadOnly = True
        Me.SerialNumberTextBox.Size = New System.Drawing.Size(589, 20)
        Me.SerialNumberTextBox.TabIndex = 3
        Me.SerialNumberTextBox.Visible = False
        '
        'ProductIDTextBox
        '
        Me.ProductIDTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProductIDTextBox.Location = New System.Drawing.Point(3, 108)
        Me.ProductIDTextBox.Name = "ProductIDTextBox"
        Me.ProductIDTextBox.ReadOnly = True
        Me.ProductIDTextBox.Size = New System.Drawing.Size(589, 20)
        Me.ProductIDTextBox.TabIndex = 1
        '
        'EngineLicenseCodeTextBox
        '
        Me.EngineLicenseCodeTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EngineLicenseCodeTextBox.Location = New System.Drawing.Point(3, 133)
        Me.EngineLicenseCodeTextBox.Name = "EngineLicenseCodeTextBox"
        Me.EngineLicenseCodeTextBox.ReadOnly = True
        Me.EngineLicenseCodeTextBox.Size = New System.Drawing.Size(589, 20)
        Me.EngineLicenseCodeTextBox.TabIndex = 2
        Me.EngineLicenseCodeTextBox.Visible = False
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(3, 298)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(55, 23)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'CancelLicenseButton
        '
        Me.CancelLicenseButton.Location = New System.Drawing.Point(122, 298)
        Me.CancelLicenseButton.Name = "CancelLicenseButton"
        Me.CancelLicenseButton.Size = New System.Drawing.Size(67, 23)
        Me.CancelLicenseButton.TabIndex = 1
        Me.CancelLicenseButton.Text = "Cancel"
        Me.CancelLicenseButton.UseVisualStyleBackColor = True
        '
        'Engine2LicenseCodeTextBox
        '
        Me.Engine2LicenseCodeTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Engine2LicenseCodeTextBox.Location = New System.Drawing.Point(3, 158)
        Me.Engine2LicenseCodeTextBox.Name = "Engine2LicenseCodeTextBox"
        Me.Engine2LicenseCodeTextBox.ReadOnly = True
        Me.Engine2LicenseCodeTextBox.Size = New System.Drawing.Size(589, 20)
        Me.Engine2LicenseCodeTextBox.TabIndex = 7
        Me.Engine2LicenseCodeTextBox.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(93, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(13, 13, 13, 0)
        Me.Panel1.Size = New System.Drawing.Size(609, 298)
        Me.Panel1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(13, 13)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(583, 285)
        Me.Panel2.TabIndex = 1
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel1.Controls.Add(Me.LicenseAgreementPanel)
        Me.FlowLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(583, 285)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'LicenseAgreementPanel
        '
        Me.LicenseAgreementPanel.Controls.Add(Me.Label3)
        Me.LicenseAgreementPanel.Controls.Add(Me.LicenseAgreementTextBox)
        Me.LicenseAgreementPanel.Controls.Add(Me.AppLicenseCodeTextBox)
        Me.LicenseAgreementPanel.Location = New System.Drawing.Point(0, 40)
        Me.LicenseAgreementPanel.Margin = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.LicenseAgreementPanel.Name = "LicenseAgreementPanel"
        Me.LicenseAgreementPanel.Size = New System.Drawing.Size(600, 110)
        Me.LicenseAgreementPanel.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(0, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(583, 19)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Application License Code:"
        '
        'LicenseAgreementTextBox
        '
        Me.LicenseAgreementTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LicenseAgreementTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LicenseAgreementTextBox.Location = New System.Drawing.Point(3, 0)
        Me.LicenseAgreementTextBox.Multiline = True
        Me.LicenseAgreementTextBox.Name = "LicenseAgreementTextBox"
        Me.LicenseAgreementTextBox.ReadOnly = True
        Me.LicenseAgreementTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LicenseAgreementTextBox.Size = New System.Drawing.Size(583, 70)
        Me.LicenseAgreementTextBox.TabIndex = 18
        Me.LicenseAgreementTextBox.Text = "Some of the information below may already be used by other products on your compu" & _
            "ter (like the serial and app license codes due to version change or product licen" & _
            "sing is used)."
        '
        'AppLicenseCodeTextBox
        '
        Me.AppLicenseCodeTextBox.Location = New System.Drawing.Point(3, 95)
        Me.AppLicenseCodeTextBox.Name = "AppLicenseCodeTextBox"
        Me.AppLicenseCodeTextBox.ReadOnly = True
        Me.AppLicenseCodeTextBox.Size = New System.Drawing.Size(0, 20)
        Me.AppLicenseCodeTextBox.TabIndex = 19
        Me.AppLicenseCodeTextBox.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyAllToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(126, 26)
        '
        'CopyAllToolStripMenuItem
        '
        Me.CopyAllToolStripMenuItem.Name = "CopyAllToolStripMenuItem"
        Me.CopyAllToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.CopyAllToolStripMenuItem.Text = "Copy all"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.EnginePanel)
        Me.FlowLayoutPanel2.Controls.Add(Me.SecondEnginePanel)
        Me.FlowLayoutPanel2.Controls.Add(Me.AppPanel)
        Me.FlowLayoutPanel2.Controls.Add(Me.CustomerPanel)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 159)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(583, 545)
        Me.FlowLayoutPanel2.TabIndex = 2
        '
        'EnginePanel
        '
        Me.EnginePanel.Controls.Add(Me.Label1)
        Me.EnginePanel.Controls.Add(Me.AppNameTextBox)
        Me.EnginePanel.Location = New System.Drawing.Point(0, 0)
        Me.EnginePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.EnginePanel.Name = "EnginePanel"
        Me.EnginePanel.Size = New System.Drawing.Size(600, 42)
        Me.EnginePanel.TabIndex = 1
        '
        'SecondEnginePanel
        '
        Me.SecondEnginePanel.Controls.Add(Me.Label4)
        Me.SecondEnginePanel.Controls.Add(Me.Engine2LicenseCodeTextBox)
        Me.SecondEnginePanel.Controls.Add(Me.SerialNumberTextBox)
        Me.SecondEnginePanel.Controls.Add(Me.ProductIDTextBox)
        Me.SecondEnginePanel.Controls.Add(Me.EngineLicenseCodeTextBox)
        Me.SecondEnginePanel.Controls.Add(Me.Label5)
        Me.SecondEnginePanel.Controls.Add(Me.SNLabel)
        Me.SecondEnginePanel.Location = New System.Drawing.Point(0, 42)
        Me.SecondEnginePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SecondEnginePanel.Name = "SecondEnginePanel"
        Me.SecondEnginePanel.Size = New System.Drawing.Size(600, 179)
        Me.SecondEnginePanel.TabIndex = 2
        '
        'AppPanel
        '
        Me.AppPanel.Controls.Add(Me.CancelLicenseButton)
        Me.AppPanel.Controls.Add(Me.OKButton)
        Me.AppPanel.Location = New System.Drawing.Point(0, 221)
        Me.AppPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.AppPanel.Name = "AppPanel"
        Me.AppPanel.Size = New System.Drawing.Size(600, 324)
        Me.AppPanel.TabIndex = 3
        '
        'CustomerPanel
        '
        Me.CustomerPanel.Controls.Add(Me.CustomerTextBox)
        Me.CustomerPanel.Location = New System.Drawing.Point(0, 545)
        Me.CustomerPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.CustomerPanel.Name = "CustomerPanel"
        Me.CustomerPanel.Size = New System.Drawing.Size(600, 324)
        Me.CustomerPanel.TabIndex = 4
        '
        'CustomerTextBox
        '
        Me.CustomerTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CustomerTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.CustomerTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CustomerTextBox.Location = New System.Drawing.Point(0, 0)
        Me.CustomerTextBox.Margin = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.CustomerTextBox.Multiline = True
        Me.CustomerTextBox.Name = "CustomerTextBox"
        Me.CustomerTextBox.Size = New System.Drawing.Size(437, 63)
        Me.CustomerTextBox.TabIndex = 17
        Me.CustomerTextBox.Text = "Please enter your name and company name and attach this file to the email that yo" & _
            "u will be sending to Melbevia Technical Support asking for an authorization code " & _
            "for your new software.  You will then be able to type the information back into " & _
            "the boxes provided."
        '
        'HWLabel
        '
        Me.HWLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HWLabel.Location = New System.Drawing.Point(3, 159)
        Me.HWLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.HWLabel.Name = "HWLabel"
        Me.HWLabel.Padding = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.HWLabel.Size = New System.Drawing.Size(583, 19)
        Me.HWLabel.TabIndex = 16
        Me.HWLabel.Text = "Hardware Signature:"
        Me.HWLabel.Visible = False
        '
        'HWTextBox
        '
        Me.HWTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HWTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.HWTextBox.Location = New System.Drawing.Point(6, 179)
        Me.HWTextBox.Multiline = True
        Me.HWTextBox.Name = "HWTextBox"
        Me.HWTextBox.ReadOnly = True
        Me.HWTextBox.Size = New System.Drawing.Size(580, 18)
        Me.HWTextBox.TabIndex = 10
        Me.HWTextBox.Visible = False
        '
        'LicenseEntryForm
        '
        Me.AcceptButton = Me.OKButton
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(702, 298)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "LicenseEntryForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter License"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.LicenseAgreementPanel.ResumeLayout(False)
        Me.LicenseAgreementPanel.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.EnginePanel.ResumeLayout(False)
        Me.EnginePanel.PerformLayout()
        Me.SecondEnginePanel.ResumeLayout(False)
        Me.SecondEnginePanel.PerformLayout()
        Me.AppPanel.ResumeLayout(False)
        Me.CustomerPanel.ResumeLayout(False)
        Me.CustomerPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SNLabel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AppNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProductIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EngineLicenseCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelLicenseButton As System.Windows.Forms.Button
    Friend WithEvents Engine2LicenseCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LicenseAgreementPanel As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LicenseAgreementTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AppLicenseCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents EnginePanel As System.Windows.Forms.Panel
    Friend WithEvents SecondEnginePanel As System.Windows.Forms.Panel
    Friend WithEvents AppPanel As System.Windows.Forms.Panel
    Friend WithEvents CustomerPanel As System.Windows.Forms.Panel
    Friend WithEvents CustomerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HWLabel As System.Windows.Forms.Label
    Friend WithEvents HWTextBox As System.Windows.Forms.TextBox
End Class
