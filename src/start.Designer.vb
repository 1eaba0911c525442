<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class start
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(start))
        Me.FormSkin1 = New Server_Manager_Updater.FormSkin()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.FlatButton2 = New Server_Manager_Updater.FlatButton()
        Me.Status = New System.Windows.Forms.Label()
        Me.Statuslbl = New System.Windows.Forms.Label()
        Me.fortschritt = New System.Windows.Forms.Label()
        Me.Fortschrittlbl = New System.Windows.Forms.Label()
        Me.version = New System.Windows.Forms.Label()
        Me.changelog = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FlatButton1 = New Server_Manager_Updater.FlatButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FlatClose1 = New Server_Manager_Updater.FlatClose()
        Me.FlatMini1 = New Server_Manager_Updater.FlatMini()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.InternetseiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeLogAufrufenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YTKanalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EulaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Updatesanzeige = New System.Windows.Forms.Label()
        Me.Updateslbl = New System.Windows.Forms.Label()
        Me.FlatProgressBar1 = New Server_Manager_Updater.FlatProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.FormSkin1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FormSkin1
        '
        Me.FormSkin1.BackColor = System.Drawing.Color.White
        Me.FormSkin1.BaseColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.FormSkin1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FormSkin1.Controls.Add(Me.CheckedListBox1)
        Me.FormSkin1.Controls.Add(Me.FlatButton2)
        Me.FormSkin1.Controls.Add(Me.Status)
        Me.FormSkin1.Controls.Add(Me.Statuslbl)
        Me.FormSkin1.Controls.Add(Me.fortschritt)
        Me.FormSkin1.Controls.Add(Me.Fortschrittlbl)
        Me.FormSkin1.Controls.Add(Me.version)
        Me.FormSkin1.Controls.Add(Me.changelog)
        Me.FormSkin1.Controls.Add(Me.Label2)
        Me.FormSkin1.Controls.Add(Me.FlatButton1)
        Me.FormSkin1.Controls.Add(Me.Label1)
        Me.FormSkin1.Controls.Add(Me.PictureBox2)
        Me.FormSkin1.Controls.Add(Me.PictureBox1)
        Me.FormSkin1.Controls.Add(Me.FlatClose1)
        Me.FormSkin1.Controls.Add(Me.FlatMini1)
        Me.FormSkin1.Controls.Add(Me.MenuStrip1)
        Me.FormSkin1.Controls.Add(Me.Updatesanzeige)
        Me.FormSkin1.Controls.Add(Me.Updateslbl)
        Me.FormSkin1.Controls.Add(Me.FlatProgressBar1)
        Me.FormSkin1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormSkin1.FlatColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.FormSkin1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.FormSkin1.HeaderColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.FormSkin1.HeaderMaximize = False
        Me.FormSkin1.Location = New System.Drawing.Point(0, 0)
        Me.FormSkin1.Name = "FormSkin1"
        Me.FormSkin1.Size = New System.Drawing.Size(1055, 633)
        Me.FormSkin1.TabIndex = 0
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(502, 168)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(515, 196)
        Me.CheckedListBox1.TabIndex = 10
        Me.CheckedListBox1.Visible = False
        '
        'FlatButton2
        '
        Me.FlatButton2.BackColor = System.Drawing.Color.Transparent
        Me.FlatButton2.BaseColor = System.Drawing.Color.LightSeaGreen
        Me.FlatButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FlatButton2.Font = New System.Drawing.Font("SF Movie Poster", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlatButton2.Location = New System.Drawing.Point(7, 560)
        Me.FlatButton2.Name = "FlatButton2"
        Me.FlatButton2.Rounded = False
        Me.FlatButton2.Size = New System.Drawing.Size(241, 31)
        Me.FlatButton2.TabIndex = 11
        Me.FlatButton2.Text = ">Verfügbare Updates anzeigen<"
        Me.FlatButton2.TextColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.BackColor = System.Drawing.Color.Transparent
        Me.Status.Font = New System.Drawing.Font("Sitka Text", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.ForeColor = System.Drawing.Color.DarkKhaki
        Me.Status.Location = New System.Drawing.Point(378, 579)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(23, 18)
        Me.Status.TabIndex = 16
        Me.Status.Text = "---"
        Me.Status.Visible = False
        '
        'Statuslbl
        '
        Me.Statuslbl.AutoSize = True
        Me.Statuslbl.BackColor = System.Drawing.Color.Transparent
        Me.Statuslbl.Font = New System.Drawing.Font("Sitka Text", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Statuslbl.ForeColor = System.Drawing.Color.DarkKhaki
        Me.Statuslbl.Location = New System.Drawing.Point(329, 579)
        Me.Statuslbl.Name = "Statuslbl"
        Me.Statuslbl.Size = New System.Drawing.Size(51, 18)
        Me.Statuslbl.TabIndex = 15
        Me.Statuslbl.Text = "Status:"
        Me.Statuslbl.Visible = False
        '
        'fortschritt
        '
        Me.fortschritt.AutoSize = True
        Me.fortschritt.BackColor = System.Drawing.Color.Transparent
        Me.fortschritt.Font = New System.Drawing.Font("Sitka Text", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fortschritt.ForeColor = System.Drawing.Color.DarkKhaki
        Me.fortschritt.Location = New System.Drawing.Point(80, 579)
        Me.fortschritt.Name = "fortschritt"
        Me.fortschritt.Size = New System.Drawing.Size(23, 18)
        Me.fortschritt.TabIndex = 14
        Me.fortschritt.Text = "---"
        Me.fortschritt.Visible = False
        '
        'Fortschrittlbl
        '
        Me.Fortschrittlbl.AutoSize = True
        Me.Fortschrittlbl.BackColor = System.Drawing.Color.Transparent
        Me.Fortschrittlbl.Font = New System.Drawing.Font("Sitka Text", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fortschrittlbl.ForeColor = System.Drawing.Color.DarkKhaki
        Me.Fortschrittlbl.Location = New System.Drawing.Point(9, 579)
        Me.Fortschrittlbl.Name = "Fortschrittlbl"
        Me.Fortschrittlbl.Size = New System.Drawing.Size(78, 18)
        Me.Fortschrittlbl.TabIndex = 13
        Me.Fortschrittlbl.Text = "Fortschritt:"
        Me.Fortschrittlbl.Visible = False
        '
        'version
        '
        Me.version.AutoSize = True
        Me.version.BackColor = System.Drawing.Color.Transparent
        Me.version.Font = New System.Drawing.Font("Sitka Text", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.version.ForeColor = System.Drawing.Color.DarkKhaki
        Me.version.Location = New System.Drawing.Point(122, 207)
        Me.version.Name = "version"
        Me.version.Size = New System.Drawing.Size(33, 28)
        Me.version.TabIndex = 9
        Me.version.Text = "---"
        '
        'changelog
        '
        Me.changelog.AutoSize = True
        Me.changelog.BackColor = System.Drawing.Color.Transparent
        Me.changelog.Font = New System.Drawing.Font("Sitka Text", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.changelog.ForeColor = System.Drawing.Color.DarkKhaki
        Me.changelog.Location = New System.Drawing.Point(32, 121)
        Me.changelog.Name = "changelog"
        Me.changelog.Size = New System.Drawing.Size(454, 18)
        Me.changelog.TabIndex = 7
        Me.changelog.Text = "Änderungen konnten nicht angezeigt werden! Bitte sehe den ChangeLog ein!"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Sitka Text", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkKhaki
        Me.Label2.Location = New System.Drawing.Point(30, 207)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 28)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Update:"
        '
        'FlatButton1
        '
        Me.FlatButton1.BackColor = System.Drawing.Color.Transparent
        Me.FlatButton1.BaseColor = System.Drawing.Color.MediumSeaGreen
        Me.FlatButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FlatButton1.Font = New System.Drawing.Font("SF Movie Poster", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlatButton1.Location = New System.Drawing.Point(760, 571)
        Me.FlatButton1.Name = "FlatButton1"
        Me.FlatButton1.Rounded = False
        Me.FlatButton1.Size = New System.Drawing.Size(276, 47)
        Me.FlatButton1.TabIndex = 5
        Me.FlatButton1.Text = ">Update Starten<"
        Me.FlatButton1.TextColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Sitka Text", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkKhaki
        Me.Label1.Location = New System.Drawing.Point(41, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(302, 28)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "►✉ UPDATE VERFÜGBAR ✉◄ "
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Silver
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 142)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1051, 412)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(61, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(298, 140)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'FlatClose1
        '
        Me.FlatClose1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlatClose1.BackColor = System.Drawing.Color.White
        Me.FlatClose1.BaseColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.FlatClose1.Font = New System.Drawing.Font("Marlett", 12.0!)
        Me.FlatClose1.Location = New System.Drawing.Point(1036, 3)
        Me.FlatClose1.Name = "FlatClose1"
        Me.FlatClose1.Size = New System.Drawing.Size(18, 18)
        Me.FlatClose1.TabIndex = 1
        Me.FlatClose1.Text = "FlatClose1"
        Me.FlatClose1.TextColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        '
        'FlatMini1
        '
        Me.FlatMini1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlatMini1.BackColor = System.Drawing.Color.White
        Me.FlatMini1.BaseColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.FlatMini1.Font = New System.Drawing.Font("Marlett", 12.0!)
        Me.FlatMini1.Location = New System.Drawing.Point(1017, 1)
        Me.FlatMini1.Name = "FlatMini1"
        Me.FlatMini1.Size = New System.Drawing.Size(18, 18)
        Me.FlatMini1.TabIndex = 0
        Me.FlatMini1.Text = "FlatMini1"
        Me.FlatMini1.TextColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("SF Movie Poster", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InternetseiteToolStripMenuItem, Me.ChangeLogAufrufenToolStripMenuItem, Me.YTKanalToolStripMenuItem, Me.SpendenToolStripMenuItem, Me.EulaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(502, 115)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(491, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'InternetseiteToolStripMenuItem
        '
        Me.InternetseiteToolStripMenuItem.Name = "InternetseiteToolStripMenuItem"
        Me.InternetseiteToolStripMenuItem.Size = New System.Drawing.Size(118, 20)
        Me.InternetseiteToolStripMenuItem.Text = "Internetseite"
        '
        'ChangeLogAufrufenToolStripMenuItem
        '
        Me.ChangeLogAufrufenToolStripMenuItem.Name = "ChangeLogAufrufenToolStripMenuItem"
        Me.ChangeLogAufrufenToolStripMenuItem.Size = New System.Drawing.Size(160, 20)
        Me.ChangeLogAufrufenToolStripMenuItem.Text = "ChangeLog-Aufrufen"
        '
        'YTKanalToolStripMenuItem
        '
        Me.YTKanalToolStripMenuItem.Name = "YTKanalToolStripMenuItem"
        Me.YTKanalToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.YTKanalToolStripMenuItem.Text = "YT-Kanal"
        '
        'SpendenToolStripMenuItem
        '
        Me.SpendenToolStripMenuItem.Name = "SpendenToolStripMenuItem"
        Me.SpendenToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.SpendenToolStripMenuItem.Text = "Spenden"
        '
        'EulaToolStripMenuItem
        '
        Me.EulaToolStripMenuItem.Name = "EulaToolStripMenuItem"
        Me.EulaToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.EulaToolStripMenuItem.Text = "Eula"
        '
        'Updatesanzeige
        '
        Me.Updatesanzeige.AutoSize = True
        Me.Updatesanzeige.BackColor = System.Drawing.Color.Transparent
        Me.Updatesanzeige.Font = New System.Drawing.Font("Sitka Text", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Updatesanzeige.ForeColor = System.Drawing.Color.DarkKhaki
        Me.Updatesanzeige.Location = New System.Drawing.Point(210, 579)
        Me.Updatesanzeige.Name = "Updatesanzeige"
        Me.Updatesanzeige.Size = New System.Drawing.Size(23, 18)
        Me.Updatesanzeige.TabIndex = 18
        Me.Updatesanzeige.Text = "---"
        Me.Updatesanzeige.Visible = False
        '
        'Updateslbl
        '
        Me.Updateslbl.AutoSize = True
        Me.Updateslbl.BackColor = System.Drawing.Color.Transparent
        Me.Updateslbl.Font = New System.Drawing.Font("Sitka Text", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Updateslbl.ForeColor = System.Drawing.Color.DarkKhaki
        Me.Updateslbl.Location = New System.Drawing.Point(148, 579)
        Me.Updateslbl.Name = "Updateslbl"
        Me.Updateslbl.Size = New System.Drawing.Size(60, 18)
        Me.Updateslbl.TabIndex = 17
        Me.Updateslbl.Text = "Updates:"
        Me.Updateslbl.Visible = False
        '
        'FlatProgressBar1
        '
        Me.FlatProgressBar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.FlatProgressBar1.DarkerProgress = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FlatProgressBar1.Location = New System.Drawing.Point(2, 588)
        Me.FlatProgressBar1.Maximum = 100
        Me.FlatProgressBar1.Name = "FlatProgressBar1"
        Me.FlatProgressBar1.ProgressColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FlatProgressBar1.Size = New System.Drawing.Size(1052, 42)
        Me.FlatProgressBar1.TabIndex = 12
        Me.FlatProgressBar1.Text = "FlatProgressBar1"
        Me.FlatProgressBar1.Value = 5
        Me.FlatProgressBar1.Visible = False
        '
        'start
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1055, 633)
        Me.Controls.Add(Me.FormSkin1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "start"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "start"
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.FormSkin1.ResumeLayout(False)
        Me.FormSkin1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FormSkin1 As FormSkin
    Friend WithEvents changelog As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents FlatButton1 As FlatButton
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents FlatClose1 As FlatClose
    Friend WithEvents FlatMini1 As FlatMini
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents InternetseiteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ChangeLogAufrufenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents YTKanalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpendenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents version As Label
    Friend WithEvents EulaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckedListBox1 As CheckedListBox
    Friend WithEvents FlatButton2 As FlatButton
    Friend WithEvents FlatProgressBar1 As FlatProgressBar
    Friend WithEvents Status As Label
    Friend WithEvents Statuslbl As Label
    Friend WithEvents fortschritt As Label
    Friend WithEvents Fortschrittlbl As Label
    Friend WithEvents Updatesanzeige As Label
    Friend WithEvents Updateslbl As Label
    Friend WithEvents Timer1 As Timer
End Class
