<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.gbAdvOptions = New System.Windows.Forms.GroupBox()
        Me.lblLimit = New System.Windows.Forms.Label()
        Me.lblOf = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblThreadCount = New System.Windows.Forms.Label()
        Me.lblThread = New System.Windows.Forms.Label()
        Me.tbRendererWorkerCount = New System.Windows.Forms.TextBox()
        Me.lblRendererWorkerCount = New System.Windows.Forms.Label()
        Me.tbVideoMemoryScale = New System.Windows.Forms.TextBox()
        Me.lblVideoMemoryScale = New System.Windows.Forms.Label()
        Me.gbGameMode = New System.Windows.Forms.GroupBox()
        Me.btnGMOFF = New System.Windows.Forms.Button()
        Me.btnGMON = New System.Windows.Forms.Button()
        Me.gbFSO = New System.Windows.Forms.GroupBox()
        Me.btnFSODisable = New System.Windows.Forms.Button()
        Me.btnFSOEnable = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSaveCfg = New System.Windows.Forms.Button()
        Me.lblTextureFiltering = New System.Windows.Forms.Label()
        Me.lblLoD = New System.Windows.Forms.Label()
        Me.llBTG = New System.Windows.Forms.LinkLabel()
        Me.gbConfig = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbLowPoly = New System.Windows.Forms.RadioButton()
        Me.rbDefaultPoly = New System.Windows.Forms.RadioButton()
        Me.rbDefaultTF = New System.Windows.Forms.RadioButton()
        Me.rbNearestTF = New System.Windows.Forms.RadioButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.gbAdvOptions.SuspendLayout()
        Me.gbGameMode.SuspendLayout()
        Me.gbFSO.SuspendLayout()
        Me.gbConfig.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbAdvOptions
        '
        Me.gbAdvOptions.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.gbAdvOptions.Controls.Add(Me.lblLimit)
        Me.gbAdvOptions.Controls.Add(Me.lblOf)
        Me.gbAdvOptions.Controls.Add(Me.btnSave)
        Me.gbAdvOptions.Controls.Add(Me.lblThreadCount)
        Me.gbAdvOptions.Controls.Add(Me.lblThread)
        Me.gbAdvOptions.Controls.Add(Me.tbRendererWorkerCount)
        Me.gbAdvOptions.Controls.Add(Me.lblRendererWorkerCount)
        Me.gbAdvOptions.Controls.Add(Me.tbVideoMemoryScale)
        Me.gbAdvOptions.Controls.Add(Me.lblVideoMemoryScale)
        Me.gbAdvOptions.Location = New System.Drawing.Point(12, 146)
        Me.gbAdvOptions.Name = "gbAdvOptions"
        Me.gbAdvOptions.Size = New System.Drawing.Size(300, 105)
        Me.gbAdvOptions.TabIndex = 2
        Me.gbAdvOptions.TabStop = False
        Me.gbAdvOptions.Text = "adv_options.ini"
        '
        'lblLimit
        '
        Me.lblLimit.AutoSize = True
        Me.lblLimit.Location = New System.Drawing.Point(184, 19)
        Me.lblLimit.Name = "lblLimit"
        Me.lblLimit.Size = New System.Drawing.Size(102, 13)
        Me.lblLimit.TabIndex = 11
        Me.lblLimit.Text = "between 0.70 - 0.85"
        '
        'lblOf
        '
        Me.lblOf.AutoSize = True
        Me.lblOf.Location = New System.Drawing.Point(184, 46)
        Me.lblOf.Name = "lblOf"
        Me.lblOf.Size = New System.Drawing.Size(16, 13)
        Me.lblOf.TabIndex = 10
        Me.lblOf.Text = "of"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(103, 72)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(95, 23)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSave, "Save Settings")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblThreadCount
        '
        Me.lblThreadCount.AutoSize = True
        Me.lblThreadCount.Location = New System.Drawing.Point(199, 46)
        Me.lblThreadCount.Name = "lblThreadCount"
        Me.lblThreadCount.Size = New System.Drawing.Size(14, 13)
        Me.lblThreadCount.TabIndex = 9
        Me.lblThreadCount.Text = "#"
        '
        'lblThread
        '
        Me.lblThread.AutoSize = True
        Me.lblThread.Location = New System.Drawing.Point(224, 46)
        Me.lblThread.Name = "lblThread"
        Me.lblThread.Size = New System.Drawing.Size(71, 13)
        Me.lblThread.TabIndex = 8
        Me.lblThread.Text = "CPU Threads"
        '
        'tbRendererWorkerCount
        '
        Me.tbRendererWorkerCount.Location = New System.Drawing.Point(141, 43)
        Me.tbRendererWorkerCount.Name = "tbRendererWorkerCount"
        Me.tbRendererWorkerCount.Size = New System.Drawing.Size(37, 20)
        Me.tbRendererWorkerCount.TabIndex = 5
        '
        'lblRendererWorkerCount
        '
        Me.lblRendererWorkerCount.AutoSize = True
        Me.lblRendererWorkerCount.Location = New System.Drawing.Point(22, 46)
        Me.lblRendererWorkerCount.Name = "lblRendererWorkerCount"
        Me.lblRendererWorkerCount.Size = New System.Drawing.Size(114, 13)
        Me.lblRendererWorkerCount.TabIndex = 4
        Me.lblRendererWorkerCount.Text = "RendererWorkerCount"
        Me.ToolTip1.SetToolTip(Me.lblRendererWorkerCount, "Enter half of number of CPU Threads")
        '
        'tbVideoMemoryScale
        '
        Me.tbVideoMemoryScale.Location = New System.Drawing.Point(141, 16)
        Me.tbVideoMemoryScale.Name = "tbVideoMemoryScale"
        Me.tbVideoMemoryScale.Size = New System.Drawing.Size(37, 20)
        Me.tbVideoMemoryScale.TabIndex = 3
        '
        'lblVideoMemoryScale
        '
        Me.lblVideoMemoryScale.AutoSize = True
        Me.lblVideoMemoryScale.Location = New System.Drawing.Point(22, 19)
        Me.lblVideoMemoryScale.Name = "lblVideoMemoryScale"
        Me.lblVideoMemoryScale.Size = New System.Drawing.Size(98, 13)
        Me.lblVideoMemoryScale.TabIndex = 0
        Me.lblVideoMemoryScale.Text = "VideoMemoryScale"
        Me.ToolTip1.SetToolTip(Me.lblVideoMemoryScale, "If you have stutters, enter between 0.70 - 0.80")
        '
        'gbGameMode
        '
        Me.gbGameMode.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.gbGameMode.Controls.Add(Me.btnGMOFF)
        Me.gbGameMode.Controls.Add(Me.btnGMON)
        Me.gbGameMode.Location = New System.Drawing.Point(12, 369)
        Me.gbGameMode.Name = "gbGameMode"
        Me.gbGameMode.Size = New System.Drawing.Size(300, 56)
        Me.gbGameMode.TabIndex = 6
        Me.gbGameMode.TabStop = False
        Me.gbGameMode.Text = "Game Mode"
        '
        'btnGMOFF
        '
        Me.btnGMOFF.Location = New System.Drawing.Point(178, 19)
        Me.btnGMOFF.Name = "btnGMOFF"
        Me.btnGMOFF.Size = New System.Drawing.Size(95, 23)
        Me.btnGMOFF.TabIndex = 1
        Me.btnGMOFF.Text = "Game Mode Off"
        Me.ToolTip1.SetToolTip(Me.btnGMOFF, "Turn Game Mode off to get more FPS")
        Me.btnGMOFF.UseVisualStyleBackColor = True
        '
        'btnGMON
        '
        Me.btnGMON.Location = New System.Drawing.Point(25, 19)
        Me.btnGMON.Name = "btnGMON"
        Me.btnGMON.Size = New System.Drawing.Size(95, 23)
        Me.btnGMON.TabIndex = 0
        Me.btnGMON.Text = "Game Mode On"
        Me.ToolTip1.SetToolTip(Me.btnGMON, "Revert")
        Me.btnGMON.UseVisualStyleBackColor = True
        '
        'gbFSO
        '
        Me.gbFSO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.gbFSO.Controls.Add(Me.btnFSODisable)
        Me.gbFSO.Controls.Add(Me.btnFSOEnable)
        Me.gbFSO.Location = New System.Drawing.Point(12, 431)
        Me.gbFSO.Name = "gbFSO"
        Me.gbFSO.Size = New System.Drawing.Size(300, 56)
        Me.gbFSO.TabIndex = 7
        Me.gbFSO.TabStop = False
        Me.gbFSO.Text = "Fullscreen Optimization (Please wait. Searches for game.)"
        '
        'btnFSODisable
        '
        Me.btnFSODisable.Location = New System.Drawing.Point(178, 19)
        Me.btnFSODisable.Name = "btnFSODisable"
        Me.btnFSODisable.Size = New System.Drawing.Size(95, 23)
        Me.btnFSODisable.TabIndex = 1
        Me.btnFSODisable.Text = "FSO Disable"
        Me.ToolTip1.SetToolTip(Me.btnFSODisable, "Disable FSO to gain more FPS")
        Me.btnFSODisable.UseVisualStyleBackColor = True
        '
        'btnFSOEnable
        '
        Me.btnFSOEnable.Location = New System.Drawing.Point(25, 19)
        Me.btnFSOEnable.Name = "btnFSOEnable"
        Me.btnFSOEnable.Size = New System.Drawing.Size(95, 23)
        Me.btnFSOEnable.TabIndex = 0
        Me.btnFSOEnable.Text = "FSO Enable"
        Me.ToolTip1.SetToolTip(Me.btnFSOEnable, "Revert")
        Me.btnFSOEnable.UseVisualStyleBackColor = True
        '
        'btnSaveCfg
        '
        Me.btnSaveCfg.Location = New System.Drawing.Point(103, 72)
        Me.btnSaveCfg.Name = "btnSaveCfg"
        Me.btnSaveCfg.Size = New System.Drawing.Size(95, 23)
        Me.btnSaveCfg.TabIndex = 2
        Me.btnSaveCfg.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnSaveCfg, "Save Settings")
        Me.btnSaveCfg.UseVisualStyleBackColor = True
        '
        'lblTextureFiltering
        '
        Me.lblTextureFiltering.AutoSize = True
        Me.lblTextureFiltering.Location = New System.Drawing.Point(22, 46)
        Me.lblTextureFiltering.Name = "lblTextureFiltering"
        Me.lblTextureFiltering.Size = New System.Drawing.Size(82, 13)
        Me.lblTextureFiltering.TabIndex = 4
        Me.lblTextureFiltering.Text = "Texture Filtering"
        Me.ToolTip1.SetToolTip(Me.lblTextureFiltering, "Enter half of number of CPU Threads")
        '
        'lblLoD
        '
        Me.lblLoD.AutoSize = True
        Me.lblLoD.Location = New System.Drawing.Point(22, 19)
        Me.lblLoD.Name = "lblLoD"
        Me.lblLoD.Size = New System.Drawing.Size(75, 13)
        Me.lblLoD.TabIndex = 0
        Me.lblLoD.Text = "Level of Detail"
        Me.ToolTip1.SetToolTip(Me.lblLoD, "If you have stutters, enter between 0.70 - 0.80")
        '
        'llBTG
        '
        Me.llBTG.AutoSize = True
        Me.llBTG.Location = New System.Drawing.Point(168, 490)
        Me.llBTG.Name = "llBTG"
        Me.llBTG.Size = New System.Drawing.Size(130, 13)
        Me.llBTG.TabIndex = 45
        Me.llBTG.TabStop = True
        Me.llBTG.Text = "PerfGuide.example"
        '
        'gbConfig
        '
        Me.gbConfig.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.gbConfig.Controls.Add(Me.Panel1)
        Me.gbConfig.Controls.Add(Me.rbDefaultTF)
        Me.gbConfig.Controls.Add(Me.rbNearestTF)
        Me.gbConfig.Controls.Add(Me.btnSaveCfg)
        Me.gbConfig.Controls.Add(Me.lblTextureFiltering)
        Me.gbConfig.Controls.Add(Me.lblLoD)
        Me.gbConfig.Location = New System.Drawing.Point(12, 257)
        Me.gbConfig.Name = "gbConfig"
        Me.gbConfig.Size = New System.Drawing.Size(300, 105)
        Me.gbConfig.TabIndex = 12
        Me.gbConfig.TabStop = False
        Me.gbConfig.Text = "config.cfg"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbLowPoly)
        Me.Panel1.Controls.Add(Me.rbDefaultPoly)
        Me.Panel1.Location = New System.Drawing.Point(103, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(191, 26)
        Me.Panel1.TabIndex = 9
        '
        'rbLowPoly
        '
        Me.rbLowPoly.AutoSize = True
        Me.rbLowPoly.Location = New System.Drawing.Point(7, 5)
        Me.rbLowPoly.Name = "rbLowPoly"
        Me.rbLowPoly.Size = New System.Drawing.Size(68, 17)
        Me.rbLowPoly.TabIndex = 5
        Me.rbLowPoly.TabStop = True
        Me.rbLowPoly.Text = "Low Poly"
        Me.rbLowPoly.UseVisualStyleBackColor = True
        '
        'rbDefaultPoly
        '
        Me.rbDefaultPoly.AutoSize = True
        Me.rbDefaultPoly.Location = New System.Drawing.Point(99, 5)
        Me.rbDefaultPoly.Name = "rbDefaultPoly"
        Me.rbDefaultPoly.Size = New System.Drawing.Size(82, 17)
        Me.rbDefaultPoly.TabIndex = 6
        Me.rbDefaultPoly.TabStop = True
        Me.rbDefaultPoly.Text = "Default Poly"
        Me.rbDefaultPoly.UseVisualStyleBackColor = True
        '
        'rbDefaultTF
        '
        Me.rbDefaultTF.AutoSize = True
        Me.rbDefaultTF.Location = New System.Drawing.Point(202, 44)
        Me.rbDefaultTF.Name = "rbDefaultTF"
        Me.rbDefaultTF.Size = New System.Drawing.Size(59, 17)
        Me.rbDefaultTF.TabIndex = 8
        Me.rbDefaultTF.TabStop = True
        Me.rbDefaultTF.Text = "Default"
        Me.rbDefaultTF.UseVisualStyleBackColor = True
        '
        'rbNearestTF
        '
        Me.rbNearestTF.AutoSize = True
        Me.rbNearestTF.Location = New System.Drawing.Point(110, 44)
        Me.rbNearestTF.Name = "rbNearestTF"
        Me.rbNearestTF.Size = New System.Drawing.Size(91, 17)
        Me.rbNearestTF.TabIndex = 7
        Me.rbNearestTF.TabStop = True
        Me.rbNearestTF.Text = "Nearest (Low)"
        Me.rbNearestTF.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.CoDWarzoneTweaks.My.Resources.Resources.donateforgu150i
        Me.PictureBox2.Location = New System.Drawing.Point(27, 488)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 49
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.CoDWarzoneTweaks.My.Resources.Resources._300v2warzone
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(300, 128)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 506)
        Me.Controls.Add(Me.gbConfig)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.llBTG)
        Me.Controls.Add(Me.gbFSO)
        Me.Controls.Add(Me.gbGameMode)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.gbAdvOptions)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(340, 545)
        Me.MinimumSize = New System.Drawing.Size(340, 545)
        Me.Name = "MainForm"
        Me.Text = "Call of Duty Warzone Tweaks"
        Me.gbAdvOptions.ResumeLayout(False)
        Me.gbAdvOptions.PerformLayout()
        Me.gbGameMode.ResumeLayout(False)
        Me.gbFSO.ResumeLayout(False)
        Me.gbConfig.ResumeLayout(False)
        Me.gbConfig.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbAdvOptions As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tbRendererWorkerCount As System.Windows.Forms.TextBox
    Friend WithEvents lblRendererWorkerCount As System.Windows.Forms.Label
    Friend WithEvents tbVideoMemoryScale As System.Windows.Forms.TextBox
    Friend WithEvents lblVideoMemoryScale As System.Windows.Forms.Label
    Friend WithEvents gbGameMode As System.Windows.Forms.GroupBox
    Friend WithEvents btnGMOFF As System.Windows.Forms.Button
    Friend WithEvents btnGMON As System.Windows.Forms.Button
    Friend WithEvents gbFSO As System.Windows.Forms.GroupBox
    Friend WithEvents btnFSODisable As System.Windows.Forms.Button
    Friend WithEvents btnFSOEnable As System.Windows.Forms.Button
    Friend WithEvents lblThreadCount As System.Windows.Forms.Label
    Friend WithEvents lblThread As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblOf As System.Windows.Forms.Label
    Friend WithEvents lblLimit As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents llBTG As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents gbConfig As System.Windows.Forms.GroupBox
    Friend WithEvents btnSaveCfg As System.Windows.Forms.Button
    Friend WithEvents lblTextureFiltering As System.Windows.Forms.Label
    Friend WithEvents lblLoD As System.Windows.Forms.Label
    Friend WithEvents rbDefaultTF As System.Windows.Forms.RadioButton
    Friend WithEvents rbNearestTF As System.Windows.Forms.RadioButton
    Friend WithEvents rbDefaultPoly As System.Windows.Forms.RadioButton
    Friend WithEvents rbLowPoly As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
