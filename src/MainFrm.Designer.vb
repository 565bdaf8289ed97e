<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFrm
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Exittimer As System.Windows.Forms.Timer
    Public WithEvents File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents Dir1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Exittimer = New System.Windows.Forms.Timer(Me.components)
        Me.File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.Dir1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.CopyList = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PBox1 = New System.Windows.Forms.PictureBox()
        Me.PBox2 = New System.Windows.Forms.PictureBox()
        Me.PBox3 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SearchTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CmdSettings = New System.Windows.Forms.PictureBox()
        Me.LblWebsite = New System.Windows.Forms.Label()
        CType(Me.PBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Exittimer
        '
        Me.Exittimer.Interval = 1000
        '
        'File1
        '
        Me.File1.BackColor = System.Drawing.SystemColors.Window
        Me.File1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.File1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.File1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.File1.FormattingEnabled = True
        Me.File1.Location = New System.Drawing.Point(408, 72)
        Me.File1.Name = "File1"
        Me.File1.Pattern = "*"
        Me.File1.Size = New System.Drawing.Size(89, 54)
        Me.File1.System = True
        Me.File1.TabIndex = 1
        Me.File1.UseWaitCursor = True
        Me.File1.Visible = False
        '
        'Dir1
        '
        Me.Dir1.BackColor = System.Drawing.SystemColors.Window
        Me.Dir1.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Dir1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Dir1.FormattingEnabled = True
        Me.Dir1.IntegralHeight = False
        Me.Dir1.Location = New System.Drawing.Point(408, 128)
        Me.Dir1.Name = "Dir1"
        Me.Dir1.Size = New System.Drawing.Size(89, 66)
        Me.Dir1.TabIndex = 0
        Me.Dir1.UseWaitCursor = True
        Me.Dir1.Visible = False
        '
        'CopyList
        '
        Me.CopyList.BackColor = System.Drawing.SystemColors.Window
        Me.CopyList.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.CopyList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CopyList.Location = New System.Drawing.Point(21, 269)
        Me.CopyList.Name = "CopyList"
        Me.CopyList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CopyList.Size = New System.Drawing.Size(185, 264)
        Me.CopyList.TabIndex = 2
        Me.CopyList.UseWaitCursor = True
        Me.CopyList.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(102, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 16)
        Me.Label1.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(102, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Visible = False
        '
        'PBox1
        '
        Me.PBox1.BackColor = System.Drawing.Color.Transparent
        Me.PBox1.BackgroundImage = CType(resources.GetObject("PBox1.BackgroundImage"), System.Drawing.Image)
        Me.PBox1.Location = New System.Drawing.Point(55, 54)
        Me.PBox1.Name = "PBox1"
        Me.PBox1.Size = New System.Drawing.Size(41, 42)
        Me.PBox1.TabIndex = 15
        Me.PBox1.TabStop = False
        '
        'PBox2
        '
        Me.PBox2.BackColor = System.Drawing.Color.Transparent
        Me.PBox2.BackgroundImage = CType(resources.GetObject("PBox2.BackgroundImage"), System.Drawing.Image)
        Me.PBox2.Location = New System.Drawing.Point(55, 102)
        Me.PBox2.Name = "PBox2"
        Me.PBox2.Size = New System.Drawing.Size(41, 42)
        Me.PBox2.TabIndex = 16
        Me.PBox2.TabStop = False
        Me.PBox2.Visible = False
        '
        'PBox3
        '
        Me.PBox3.BackColor = System.Drawing.Color.Transparent
        Me.PBox3.BackgroundImage = CType(resources.GetObject("PBox3.BackgroundImage"), System.Drawing.Image)
        Me.PBox3.Location = New System.Drawing.Point(55, 150)
        Me.PBox3.Name = "PBox3"
        Me.PBox3.Size = New System.Drawing.Size(41, 42)
        Me.PBox3.TabIndex = 17
        Me.PBox3.TabStop = False
        Me.PBox3.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(102, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Visible = False
        '
        'SearchTimer
        '
        Me.SearchTimer.Interval = 1000
        Me.SearchTimer.Tag = "1"
        '
        'CmdSettings
        '
        Me.CmdSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdSettings.Image = Global.FlashBack.My.Resources.Resources.settings1
        Me.CmdSettings.Location = New System.Drawing.Point(155, 207)
        Me.CmdSettings.Name = "CmdSettings"
        Me.CmdSettings.Size = New System.Drawing.Size(96, 36)
        Me.CmdSettings.TabIndex = 18
        Me.CmdSettings.TabStop = False
        '
        'LblWebsite
        '
        Me.LblWebsite.AutoSize = True
        Me.LblWebsite.BackColor = System.Drawing.Color.Transparent
        Me.LblWebsite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWebsite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblWebsite.Location = New System.Drawing.Point(6, 229)
        Me.LblWebsite.Name = "LblWebsite"
        Me.LblWebsite.Size = New System.Drawing.Size(105, 13)
        Me.LblWebsite.TabIndex = 19
        Me.LblWebsite.Text = "Visit Veltevio.co.uk"
        '
        'MainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(401, 251)
        Me.Controls.Add(Me.LblWebsite)
        Me.Controls.Add(Me.CmdSettings)
        Me.Controls.Add(Me.PBox3)
        Me.Controls.Add(Me.PBox2)
        Me.Controls.Add(Me.PBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CopyList)
        Me.Controls.Add(Me.File1)
        Me.Controls.Add(Me.Dir1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(132, 251)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainFrm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FlashBack - Veltevio.co.uk"
        CType(Me.PBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents CopyList As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SearchTimer As System.Windows.Forms.Timer
    Friend WithEvents CmdSettings As System.Windows.Forms.PictureBox
    Friend WithEvents LblWebsite As System.Windows.Forms.Label
#End Region
End Class
