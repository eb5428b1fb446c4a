<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.CheckButton = New System.Windows.Forms.Button()
        Me.programslist = New System.Windows.Forms.ListBox()
        Me.desctext = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.latestbuildlabel = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.iconpicture = New System.Windows.Forms.PictureBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        CType(Me.iconpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckButton
        '
        Me.CheckButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckButton.Location = New System.Drawing.Point(270, 12)
        Me.CheckButton.Name = "CheckButton"
        Me.CheckButton.Size = New System.Drawing.Size(175, 25)
        Me.CheckButton.TabIndex = 0
        Me.CheckButton.Text = "Check for Updates"
        Me.CheckButton.UseVisualStyleBackColor = True
        '
        'programslist
        '
        Me.programslist.BackColor = System.Drawing.SystemColors.GrayText
        Me.programslist.Dock = System.Windows.Forms.DockStyle.Left
        Me.programslist.ForeColor = System.Drawing.SystemColors.Info
        Me.programslist.FormattingEnabled = True
        Me.programslist.ItemHeight = 14
        Me.programslist.Location = New System.Drawing.Point(0, 0)
        Me.programslist.Name = "programslist"
        Me.programslist.Size = New System.Drawing.Size(264, 282)
        Me.programslist.TabIndex = 2
        '
        'desctext
        '
        Me.desctext.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.desctext.Location = New System.Drawing.Point(272, 72)
        Me.desctext.Name = "desctext"
        Me.desctext.Size = New System.Drawing.Size(306, 136)
        Me.desctext.TabIndex = 3
        Me.desctext.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Info
        Me.Label1.Location = New System.Drawing.Point(273, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Description:"
        '
        'latestbuildlabel
        '
        Me.latestbuildlabel.AutoSize = True
        Me.latestbuildlabel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.latestbuildlabel.ForeColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.latestbuildlabel.Location = New System.Drawing.Point(273, 222)
        Me.latestbuildlabel.Name = "latestbuildlabel"
        Me.latestbuildlabel.Size = New System.Drawing.Size(84, 14)
        Me.latestbuildlabel.TabIndex = 5
        Me.latestbuildlabel.Text = "Latest Build:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(273, 250)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(69, 14)
        Me.LinkLabel1.TabIndex = 7
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Download"
        '
        'iconpicture
        '
        Me.iconpicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.iconpicture.Location = New System.Drawing.Point(510, 12)
        Me.iconpicture.Name = "iconpicture"
        Me.iconpicture.Size = New System.Drawing.Size(68, 50)
        Me.iconpicture.TabIndex = 9
        Me.iconpicture.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(349, 250)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(229, 18)
        Me.CheckBox1.TabIndex = 10
        Me.CheckBox1.Text = "Open location after downloading"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(590, 282)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.iconpicture)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.latestbuildlabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.desctext)
        Me.Controls.Add(Me.programslist)
        Me.Controls.Add(Me.CheckButton)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Updates Pack"
        CType(Me.iconpicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckButton As System.Windows.Forms.Button
    Friend WithEvents programslist As System.Windows.Forms.ListBox
    Friend WithEvents desctext As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents latestbuildlabel As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents iconpicture As System.Windows.Forms.PictureBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

End Class
