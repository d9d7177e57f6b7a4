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
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblBestandsnaam = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtCopyVan = New System.Windows.Forms.TextBox()
        Me.CmdKiesAlles = New System.Windows.Forms.Button()
        Me.cmdZoekCopy = New System.Windows.Forms.Button()
        Me.CmdZoek = New System.Windows.Forms.Button()
        Me.CmdStop = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblselectall = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.Location = New System.Drawing.Point(51, 46)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(711, 498)
        Me.ListBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Aantal dir"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(48, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Aantal files"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(768, 46)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(120, 499)
        Me.CheckedListBox1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(768, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "extenties"
        '
        'LblBestandsnaam
        '
        Me.LblBestandsnaam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblBestandsnaam.AutoSize = True
        Me.LblBestandsnaam.Location = New System.Drawing.Point(321, 611)
        Me.LblBestandsnaam.Name = "LblBestandsnaam"
        Me.LblBestandsnaam.Size = New System.Drawing.Size(79, 13)
        Me.LblBestandsnaam.TabIndex = 9
        Me.LblBestandsnaam.Text = "Copieren naar :"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(321, 563)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Copieren van : "
        '
        'TxtCopyVan
        '
        Me.TxtCopyVan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TxtCopyVan.Location = New System.Drawing.Point(324, 579)
        Me.TxtCopyVan.Name = "TxtCopyVan"
        Me.TxtCopyVan.Size = New System.Drawing.Size(438, 20)
        Me.TxtCopyVan.TabIndex = 12
        '
        'CmdKiesAlles
        '
        Me.CmdKiesAlles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdKiesAlles.BackgroundImage = My.Resources.Resources._select
        Me.CmdKiesAlles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdKiesAlles.Location = New System.Drawing.Point(797, 554)
        Me.CmdKiesAlles.Name = "CmdKiesAlles"
        Me.CmdKiesAlles.Size = New System.Drawing.Size(75, 74)
        Me.CmdKiesAlles.TabIndex = 13
        Me.CmdKiesAlles.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.CmdKiesAlles.UseVisualStyleBackColor = True
        '
        'cmdZoekCopy
        '
        Me.cmdZoekCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdZoekCopy.BackgroundImage = My.Resources.Resources.Backup_center_icon
        Me.cmdZoekCopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdZoekCopy.Location = New System.Drawing.Point(230, 560)
        Me.cmdZoekCopy.Name = "cmdZoekCopy"
        Me.cmdZoekCopy.Size = New System.Drawing.Size(85, 74)
        Me.cmdZoekCopy.TabIndex = 8
        Me.cmdZoekCopy.UseVisualStyleBackColor = True
        '
        'CmdZoek
        '
        Me.CmdZoek.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdZoek.BackgroundImage = My.Resources.Resources.zoek1
        Me.CmdZoek.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdZoek.Location = New System.Drawing.Point(51, 560)
        Me.CmdZoek.Name = "CmdZoek"
        Me.CmdZoek.Size = New System.Drawing.Size(84, 74)
        Me.CmdZoek.TabIndex = 3
        Me.CmdZoek.UseVisualStyleBackColor = True
        '
        'CmdStop
        '
        Me.CmdStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdStop.BackgroundImage = My.Resources.Resources.stop2
        Me.CmdStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdStop.Location = New System.Drawing.Point(141, 560)
        Me.CmdStop.Name = "CmdStop"
        Me.CmdStop.Size = New System.Drawing.Size(83, 74)
        Me.CmdStop.TabIndex = 2
        Me.CmdStop.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(74, 639)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Zoek"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(164, 639)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Stop"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(229, 639)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Zoek en backup"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblselectall
        '
        Me.lblselectall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblselectall.AutoSize = True
        Me.lblselectall.Location = New System.Drawing.Point(811, 639)
        Me.lblselectall.Name = "lblselectall"
        Me.lblselectall.Size = New System.Drawing.Size(51, 13)
        Me.lblselectall.TabIndex = 17
        Me.lblselectall.Text = "Select All"
        Me.lblselectall.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(941, 661)
        Me.Controls.Add(Me.lblselectall)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CmdKiesAlles)
        Me.Controls.Add(Me.TxtCopyVan)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblBestandsnaam)
        Me.Controls.Add(Me.cmdZoekCopy)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmdZoek)
        Me.Controls.Add(Me.CmdStop)
        Me.Controls.Add(Me.ListBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents CmdStop As System.Windows.Forms.Button
    Friend WithEvents CmdZoek As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdZoekCopy As System.Windows.Forms.Button
    Friend WithEvents LblBestandsnaam As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtCopyVan As System.Windows.Forms.TextBox
    Friend WithEvents CmdKiesAlles As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblselectall As System.Windows.Forms.Label

End Class
