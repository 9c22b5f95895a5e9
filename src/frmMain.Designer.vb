<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.GlobalDisableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearCacheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZuneLibraryTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstArtists = New System.Windows.Forms.ListBox()
        Me.txtArtistName = New System.Windows.Forms.TextBox()
        Me.btnAddArtist = New System.Windows.Forms.Button()
        Me.grpArtist = New System.Windows.Forms.GroupBox()
        Me.lblUUID = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBiography = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lstImages = New System.Windows.Forms.ListBox()
        Me.btnAddImage = New System.Windows.Forms.Button()
        Me.cmbImageType = New System.Windows.Forms.ComboBox()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.grpArtist.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 378)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(600, 22)
        Me.StatusStrip1.TabIndex = 4
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GlobalDisableToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.ClearCacheToolStripMenuItem, Me.ZuneLibraryTestToolStripMenuItem})
        Me.ToolStripSplitButton1.Image = Global.Zune_Customs.My.Resources.Resources._1385_Disable_16x16_72
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(126, 20)
        Me.ToolStripSplitButton1.Text = "Proxy stopped..."
        '
        'GlobalDisableToolStripMenuItem
        '
        Me.GlobalDisableToolStripMenuItem.Image = Global.Zune_Customs.My.Resources.Resources.command_link_16x16
        Me.GlobalDisableToolStripMenuItem.Name = "GlobalDisableToolStripMenuItem"
        Me.GlobalDisableToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GlobalDisableToolStripMenuItem.Text = "Start Proxy..."
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings..."
        '
        'ClearCacheToolStripMenuItem
        '
        Me.ClearCacheToolStripMenuItem.Name = "ClearCacheToolStripMenuItem"
        Me.ClearCacheToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ClearCacheToolStripMenuItem.Text = "Clear Cache"
        '
        'ZuneLibraryTestToolStripMenuItem
        '
        Me.ZuneLibraryTestToolStripMenuItem.Name = "ZuneLibraryTestToolStripMenuItem"
        Me.ZuneLibraryTestToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ZuneLibraryTestToolStripMenuItem.Text = "Zune Library Test..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Artists:"
        '
        'lstArtists
        '
        Me.lstArtists.FormattingEnabled = True
        Me.lstArtists.Location = New System.Drawing.Point(12, 25)
        Me.lstArtists.Name = "lstArtists"
        Me.lstArtists.Size = New System.Drawing.Size(200, 290)
        Me.lstArtists.Sorted = True
        Me.lstArtists.TabIndex = 1
        '
        'txtArtistName
        '
        Me.txtArtistName.Location = New System.Drawing.Point(12, 324)
        Me.txtArtistName.Name = "txtArtistName"
        Me.txtArtistName.Size = New System.Drawing.Size(120, 20)
        Me.txtArtistName.TabIndex = 2
        '
        'btnAddArtist
        '
        Me.btnAddArtist.Location = New System.Drawing.Point(138, 322)
        Me.btnAddArtist.Name = "btnAddArtist"
        Me.btnAddArtist.Size = New System.Drawing.Size(74, 23)
        Me.btnAddArtist.TabIndex = 3
        Me.btnAddArtist.Text = "Add Artist"
        '
        'grpArtist
        '
        Me.grpArtist.Controls.Add(Me.lblUUID)
        Me.grpArtist.Controls.Add(Me.Label2)
        Me.grpArtist.Controls.Add(Me.txtBiography)
        Me.grpArtist.Controls.Add(Me.Label3)
        Me.grpArtist.Controls.Add(Me.lstImages)
        Me.grpArtist.Controls.Add(Me.btnAddImage)
        Me.grpArtist.Controls.Add(Me.cmbImageType)
        Me.grpArtist.Controls.Add(Me.btnPreview)
        Me.grpArtist.Enabled = False
        Me.grpArtist.Location = New System.Drawing.Point(224, 9)
        Me.grpArtist.Name = "grpArtist"
        Me.grpArtist.Size = New System.Drawing.Size(364, 340)
        Me.grpArtist.TabIndex = 5
        Me.grpArtist.TabStop = False
        Me.grpArtist.Text = "Artist"
        '
        'lblUUID
        '
        Me.lblUUID.AutoSize = True
        Me.lblUUID.Location = New System.Drawing.Point(6, 20)
        Me.lblUUID.Name = "lblUUID"
        Me.lblUUID.Size = New System.Drawing.Size(37, 13)
        Me.lblUUID.TabIndex = 0
        Me.lblUUID.Text = "UUID:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Biography:"
        '
        'txtBiography
        '
        Me.txtBiography.Location = New System.Drawing.Point(6, 58)
        Me.txtBiography.Multiline = True
        Me.txtBiography.Name = "txtBiography"
        Me.txtBiography.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBiography.Size = New System.Drawing.Size(352, 120)
        Me.txtBiography.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 186)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Images:"
        '
        'lstImages
        '
        Me.lstImages.FormattingEnabled = True
        Me.lstImages.Location = New System.Drawing.Point(6, 202)
        Me.lstImages.Name = "lstImages"
        Me.lstImages.Size = New System.Drawing.Size(238, 132)
        Me.lstImages.TabIndex = 4
        '
        'btnAddImage
        '
        Me.btnAddImage.Location = New System.Drawing.Point(250, 202)
        Me.btnAddImage.Name = "btnAddImage"
        Me.btnAddImage.Size = New System.Drawing.Size(108, 23)
        Me.btnAddImage.TabIndex = 5
        Me.btnAddImage.Text = "Add Image..."
        '
        'cmbImageType
        '
        Me.cmbImageType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImageType.Enabled = False
        Me.cmbImageType.FormattingEnabled = True
        Me.cmbImageType.Items.AddRange(New Object() {"Background", "DeviceBackground", "Gallery"})
        Me.cmbImageType.Location = New System.Drawing.Point(250, 231)
        Me.cmbImageType.Name = "cmbImageType"
        Me.cmbImageType.Size = New System.Drawing.Size(108, 21)
        Me.cmbImageType.TabIndex = 6
        '
        'btnPreview
        '
        Me.btnPreview.Enabled = False
        Me.btnPreview.Location = New System.Drawing.Point(250, 258)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(108, 23)
        Me.btnPreview.TabIndex = 7
        Me.btnPreview.Text = "Preview..."
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.grpArtist)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnAddArtist)
        Me.Controls.Add(Me.txtArtistName)
        Me.Controls.Add(Me.lstArtists)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Artist Database"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpArtist.ResumeLayout(False)
        Me.grpArtist.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents GlobalDisableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearCacheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZuneLibraryTestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstArtists As System.Windows.Forms.ListBox
    Friend WithEvents txtArtistName As System.Windows.Forms.TextBox
    Friend WithEvents btnAddArtist As System.Windows.Forms.Button
    Friend WithEvents grpArtist As System.Windows.Forms.GroupBox
    Friend WithEvents lblUUID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBiography As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstImages As System.Windows.Forms.ListBox
    Friend WithEvents btnAddImage As System.Windows.Forms.Button
    Friend WithEvents cmbImageType As System.Windows.Forms.ComboBox
    Friend WithEvents btnPreview As System.Windows.Forms.Button
End Class
