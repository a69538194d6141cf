Namespace SystemCheck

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.OSName = New System.Windows.Forms.Label()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Antivirus = New System.Windows.Forms.Label()
        Me.AutoUpdate = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DiskSize = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GraphName = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MemSize = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ProcName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ProcError = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ScreenRes = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LangName = New System.Windows.Forms.Label()
        Me.ScreenError = New System.Windows.Forms.Label()
        Me.MemError = New System.Windows.Forms.Label()
        Me.GraphError = New System.Windows.Forms.Label()
        Me.DiskError = New System.Windows.Forms.Label()
        Me.LangError = New System.Windows.Forms.Label()
        Me.OSError = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ResultLabel = New System.Windows.Forms.Label()
        Me.LangPict = New System.Windows.Forms.PictureBox()
        Me.ScreenPict = New System.Windows.Forms.PictureBox()
        Me.DiskPict = New System.Windows.Forms.PictureBox()
        Me.MemPict = New System.Windows.Forms.PictureBox()
        Me.GraphicsPict = New System.Windows.Forms.PictureBox()
        Me.ProcPict = New System.Windows.Forms.PictureBox()
        Me.AutoUpdatePict = New System.Windows.Forms.PictureBox()
        Me.AntivirusPict = New System.Windows.Forms.PictureBox()
        Me.OSPict = New System.Windows.Forms.PictureBox()
        Me.BatteryAvailable = New System.Windows.Forms.Label()
        Me.BatteryPict = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Helpbutton = New System.Windows.Forms.Button()
        Me.RefreshButton = New System.Windows.Forms.Button()
        CType(Me.LangPict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScreenPict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiskPict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemPict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicsPict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcPict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AutoUpdatePict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AntivirusPict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OSPict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BatteryPict, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 230)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Version"
        '
        'OSName
        '
        Me.OSName.AutoSize = True
        Me.OSName.Location = New System.Drawing.Point(123, 230)
        Me.OSName.Name = "OSName"
        Me.OSName.Size = New System.Drawing.Size(50, 13)
        Me.OSName.TabIndex = 13
        Me.OSName.Text = "OSName"
        '
        'ExitButton
        '
        Me.ExitButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExitButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ExitButton.Location = New System.Drawing.Point(547, 340)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(75, 23)
        Me.ExitButton.TabIndex = 20
        Me.ExitButton.Text = "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 274)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Antivirus"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 296)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Auto update"
        '
        'Antivirus
        '
        Me.Antivirus.AutoSize = True
        Me.Antivirus.Location = New System.Drawing.Point(123, 274)
        Me.Antivirus.Name = "Antivirus"
        Me.Antivirus.Size = New System.Drawing.Size(47, 13)
        Me.Antivirus.TabIndex = 28
        Me.Antivirus.Text = "Antivirus"
        '
        'AutoUpdate
        '
        Me.AutoUpdate.AutoSize = True
        Me.AutoUpdate.Location = New System.Drawing.Point(123, 296)
        Me.AutoUpdate.Name = "AutoUpdate"
        Me.AutoUpdate.Size = New System.Drawing.Size(64, 13)
        Me.AutoUpdate.TabIndex = 29
        Me.AutoUpdate.Text = "AutoUpdate"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Hardware"
        '
        'DiskSize
        '
        Me.DiskSize.AutoSize = True
        Me.DiskSize.Location = New System.Drawing.Point(123, 130)
        Me.DiskSize.Name = "DiskSize"
        Me.DiskSize.Size = New System.Drawing.Size(48, 13)
        Me.DiskSize.TabIndex = 43
        Me.DiskSize.Text = "DiskSize"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Disk"
        '
        'GraphName
        '
        Me.GraphName.AutoSize = True
        Me.GraphName.Location = New System.Drawing.Point(123, 108)
        Me.GraphName.Name = "GraphName"
        Me.GraphName.Size = New System.Drawing.Size(64, 13)
        Me.GraphName.TabIndex = 40
        Me.GraphName.Text = "GraphName"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Graphics"
        '
        'MemSize
        '
        Me.MemSize.AutoSize = True
        Me.MemSize.Location = New System.Drawing.Point(123, 86)
        Me.MemSize.Name = "MemSize"
        Me.MemSize.Size = New System.Drawing.Size(50, 13)
        Me.MemSize.TabIndex = 35
        Me.MemSize.Text = "MemSize"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Memory"
        '
        'ProcName
        '
        Me.ProcName.AutoSize = True
        Me.ProcName.Location = New System.Drawing.Point(123, 64)
        Me.ProcName.Name = "ProcName"
        Me.ProcName.Size = New System.Drawing.Size(57, 13)
        Me.ProcName.TabIndex = 33
        Me.ProcName.Text = "ProcName"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Processor"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 208)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 13)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Operating system"
        '
        'ProcError
        '
        Me.ProcError.AutoSize = True
        Me.ProcError.ForeColor = System.Drawing.Color.Red
        Me.ProcError.Location = New System.Drawing.Point(187, 64)
        Me.ProcError.Name = "ProcError"
        Me.ProcError.Size = New System.Drawing.Size(51, 13)
        Me.ProcError.TabIndex = 46
        Me.ProcError.Text = "ProcError"
        Me.ProcError.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Screen"
        '
        'ScreenRes
        '
        Me.ScreenRes.AutoSize = True
        Me.ScreenRes.Location = New System.Drawing.Point(123, 152)
        Me.ScreenRes.Name = "ScreenRes"
        Me.ScreenRes.Size = New System.Drawing.Size(57, 13)
        Me.ScreenRes.TabIndex = 49
        Me.ScreenRes.Text = "Resolution"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(20, 252)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 13)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Language"
        '
        'LangName
        '
        Me.LangName.AutoSize = True
        Me.LangName.Location = New System.Drawing.Point(123, 252)
        Me.LangName.Name = "LangName"
        Me.LangName.Size = New System.Drawing.Size(55, 13)
        Me.LangName.TabIndex = 52
        Me.LangName.Text = "Language"
        '
        'ScreenError
        '
        Me.ScreenError.AutoSize = True
        Me.ScreenError.ForeColor = System.Drawing.Color.Red
        Me.ScreenError.Location = New System.Drawing.Point(187, 152)
        Me.ScreenError.Name = "ScreenError"
        Me.ScreenError.Size = New System.Drawing.Size(63, 13)
        Me.ScreenError.TabIndex = 53
        Me.ScreenError.Text = "ScreenError"
        Me.ScreenError.Visible = False
        '
        'MemError
        '
        Me.MemError.AutoSize = True
        Me.MemError.ForeColor = System.Drawing.Color.Red
        Me.MemError.Location = New System.Drawing.Point(187, 86)
        Me.MemError.Name = "MemError"
        Me.MemError.Size = New System.Drawing.Size(52, 13)
        Me.MemError.TabIndex = 54
        Me.MemError.Text = "MemError"
        Me.MemError.Visible = False
        '
        'GraphError
        '
        Me.GraphError.AutoSize = True
        Me.GraphError.ForeColor = System.Drawing.Color.Red
        Me.GraphError.Location = New System.Drawing.Point(187, 108)
        Me.GraphError.Name = "GraphError"
        Me.GraphError.Size = New System.Drawing.Size(58, 13)
        Me.GraphError.TabIndex = 55
        Me.GraphError.Text = "GraphError"
        Me.GraphError.Visible = False
        '
        'DiskError
        '
        Me.DiskError.AutoSize = True
        Me.DiskError.ForeColor = System.Drawing.Color.Red
        Me.DiskError.Location = New System.Drawing.Point(187, 130)
        Me.DiskError.Name = "DiskError"
        Me.DiskError.Size = New System.Drawing.Size(50, 13)
        Me.DiskError.TabIndex = 56
        Me.DiskError.Text = "DiskError"
        Me.DiskError.Visible = False
        '
        'LangError
        '
        Me.LangError.AutoSize = True
        Me.LangError.ForeColor = System.Drawing.Color.Red
        Me.LangError.Location = New System.Drawing.Point(187, 252)
        Me.LangError.Name = "LangError"
        Me.LangError.Size = New System.Drawing.Size(45, 13)
        Me.LangError.TabIndex = 57
        Me.LangError.Text = "Label13"
        Me.LangError.Visible = False
        '
        'OSError
        '
        Me.OSError.AutoSize = True
        Me.OSError.ForeColor = System.Drawing.Color.Red
        Me.OSError.Location = New System.Drawing.Point(187, 230)
        Me.OSError.Name = "OSError"
        Me.OSError.Size = New System.Drawing.Size(45, 13)
        Me.OSError.TabIndex = 58
        Me.OSError.Text = "Label14"
        Me.OSError.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(393, 17)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "NORTHWIND COLLEGE, student system check tool"
        '
        'ResultLabel
        '
        Me.ResultLabel.AutoSize = True
        Me.ResultLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResultLabel.Location = New System.Drawing.Point(12, 340)
        Me.ResultLabel.Name = "ResultLabel"
        Me.ResultLabel.Size = New System.Drawing.Size(0, 13)
        Me.ResultLabel.TabIndex = 60
        '
        'LangPict
        '
        Me.LangPict.Location = New System.Drawing.Point(101, 249)
        Me.LangPict.Name = "LangPict"
        Me.LangPict.Size = New System.Drawing.Size(16, 16)
        Me.LangPict.TabIndex = 51
        Me.LangPict.TabStop = False
        '
        'ScreenPict
        '
        Me.ScreenPict.Location = New System.Drawing.Point(101, 149)
        Me.ScreenPict.Name = "ScreenPict"
        Me.ScreenPict.Size = New System.Drawing.Size(16, 16)
        Me.ScreenPict.TabIndex = 48
        Me.ScreenPict.TabStop = False
        '
        'DiskPict
        '
        Me.DiskPict.Location = New System.Drawing.Point(101, 127)
        Me.DiskPict.Name = "DiskPict"
        Me.DiskPict.Size = New System.Drawing.Size(16, 16)
        Me.DiskPict.TabIndex = 42
        Me.DiskPict.TabStop = False
        '
        'MemPict
        '
        Me.MemPict.Location = New System.Drawing.Point(101, 83)
        Me.MemPict.Name = "MemPict"
        Me.MemPict.Size = New System.Drawing.Size(16, 16)
        Me.MemPict.TabIndex = 39
        Me.MemPict.TabStop = False
        '
        'GraphicsPict
        '
        Me.GraphicsPict.Location = New System.Drawing.Point(101, 105)
        Me.GraphicsPict.Name = "GraphicsPict"
        Me.GraphicsPict.Size = New System.Drawing.Size(16, 16)
        Me.GraphicsPict.TabIndex = 38
        Me.GraphicsPict.TabStop = False
        '
        'ProcPict
        '
        Me.ProcPict.Location = New System.Drawing.Point(101, 61)
        Me.ProcPict.Name = "ProcPict"
        Me.ProcPict.Size = New System.Drawing.Size(16, 16)
        Me.ProcPict.TabIndex = 37
        Me.ProcPict.TabStop = False
        '
        'AutoUpdatePict
        '
        Me.AutoUpdatePict.Location = New System.Drawing.Point(101, 293)
        Me.AutoUpdatePict.Name = "AutoUpdatePict"
        Me.AutoUpdatePict.Size = New System.Drawing.Size(16, 16)
        Me.AutoUpdatePict.TabIndex = 27
        Me.AutoUpdatePict.TabStop = False
        '
        'AntivirusPict
        '
        Me.AntivirusPict.Location = New System.Drawing.Point(101, 271)
        Me.AntivirusPict.Name = "AntivirusPict"
        Me.AntivirusPict.Size = New System.Drawing.Size(16, 16)
        Me.AntivirusPict.TabIndex = 26
        Me.AntivirusPict.TabStop = False
        '
        'OSPict
        '
        Me.OSPict.Location = New System.Drawing.Point(101, 227)
        Me.OSPict.Name = "OSPict"
        Me.OSPict.Size = New System.Drawing.Size(16, 16)
        Me.OSPict.TabIndex = 11
        Me.OSPict.TabStop = False
        '
        'BatteryAvailable
        '
        Me.BatteryAvailable.AutoSize = True
        Me.BatteryAvailable.Location = New System.Drawing.Point(123, 174)
        Me.BatteryAvailable.Name = "BatteryAvailable"
        Me.BatteryAvailable.Size = New System.Drawing.Size(40, 13)
        Me.BatteryAvailable.TabIndex = 63
        Me.BatteryAvailable.Text = "Battery"
        '
        'BatteryPict
        '
        Me.BatteryPict.Location = New System.Drawing.Point(101, 171)
        Me.BatteryPict.Name = "BatteryPict"
        Me.BatteryPict.Size = New System.Drawing.Size(16, 16)
        Me.BatteryPict.TabIndex = 62
        Me.BatteryPict.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 174)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "Battery"
        '
        'Helpbutton
        '
        Me.Helpbutton.Location = New System.Drawing.Point(466, 340)
        Me.Helpbutton.Name = "Helpbutton"
        Me.Helpbutton.Size = New System.Drawing.Size(75, 23)
        Me.Helpbutton.TabIndex = 64
        Me.Helpbutton.Tag = "https://www.school.example/education/prepare-your-stay/notebook-requirements/"
        Me.Helpbutton.Text = "Help"
        Me.Helpbutton.UseVisualStyleBackColor = True
        '
        'RefreshButton
        '
        Me.RefreshButton.Location = New System.Drawing.Point(385, 340)
        Me.RefreshButton.Name = "RefreshButton"
        Me.RefreshButton.Size = New System.Drawing.Size(75, 23)
        Me.RefreshButton.TabIndex = 65
        Me.RefreshButton.Tag = "https://www.school.example/education/prepare-your-stay/notebook-requirements/"
        Me.RefreshButton.Text = "Refresh"
        Me.RefreshButton.UseVisualStyleBackColor = True
        Me.RefreshButton.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 372)
        Me.Controls.Add(Me.RefreshButton)
        Me.Controls.Add(Me.Helpbutton)
        Me.Controls.Add(Me.BatteryAvailable)
        Me.Controls.Add(Me.BatteryPict)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ResultLabel)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.OSError)
        Me.Controls.Add(Me.LangError)
        Me.Controls.Add(Me.DiskError)
        Me.Controls.Add(Me.GraphError)
        Me.Controls.Add(Me.MemError)
        Me.Controls.Add(Me.ScreenError)
        Me.Controls.Add(Me.LangName)
        Me.Controls.Add(Me.LangPict)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ScreenRes)
        Me.Controls.Add(Me.ScreenPict)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ProcError)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.DiskSize)
        Me.Controls.Add(Me.DiskPict)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GraphName)
        Me.Controls.Add(Me.MemPict)
        Me.Controls.Add(Me.GraphicsPict)
        Me.Controls.Add(Me.ProcPict)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.MemSize)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ProcName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.AutoUpdate)
        Me.Controls.Add(Me.Antivirus)
        Me.Controls.Add(Me.AutoUpdatePict)
        Me.Controls.Add(Me.AntivirusPict)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.OSName)
        Me.Controls.Add(Me.OSPict)
        Me.Controls.Add(Me.Label4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(650, 410)
        Me.Name = "Form1"
        Me.Text = "System check"
        CType(Me.LangPict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScreenPict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiskPict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemPict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicsPict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcPict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AutoUpdatePict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AntivirusPict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OSPict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BatteryPict, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OSPict As System.Windows.Forms.PictureBox
    Friend WithEvents OSName As System.Windows.Forms.Label
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents AntivirusPict As System.Windows.Forms.PictureBox
    Friend WithEvents AutoUpdatePict As System.Windows.Forms.PictureBox
    Friend WithEvents Antivirus As System.Windows.Forms.Label
    Friend WithEvents AutoUpdate As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DiskSize As System.Windows.Forms.Label
    Friend WithEvents DiskPict As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GraphName As System.Windows.Forms.Label
    Friend WithEvents MemPict As System.Windows.Forms.PictureBox
    Friend WithEvents GraphicsPict As System.Windows.Forms.PictureBox
    Friend WithEvents ProcPict As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MemSize As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProcName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ProcError As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ScreenPict As System.Windows.Forms.PictureBox
    Friend WithEvents ScreenRes As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LangPict As System.Windows.Forms.PictureBox
    Friend WithEvents LangName As System.Windows.Forms.Label
    Friend WithEvents ScreenError As System.Windows.Forms.Label
    Friend WithEvents MemError As System.Windows.Forms.Label
    Friend WithEvents GraphError As System.Windows.Forms.Label
    Friend WithEvents DiskError As System.Windows.Forms.Label
    Friend WithEvents LangError As System.Windows.Forms.Label
    Friend WithEvents OSError As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ResultLabel As System.Windows.Forms.Label
    Friend WithEvents BatteryAvailable As System.Windows.Forms.Label
    Friend WithEvents BatteryPict As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Helpbutton As System.Windows.Forms.Button
    Friend WithEvents RefreshButton As System.Windows.Forms.Button

End Class
End Namespace
