<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HauptForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HauptForm))
        Me.SubstDataGroupBox = New System.Windows.Forms.GroupBox()
        Me.DelButton = New System.Windows.Forms.Button()
        Me.CopyButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.SubstanceListBox = New System.Windows.Forms.ListBox()
        Me.AvailCompGroupBox = New System.Windows.Forms.GroupBox()
        Me.DetailsButton = New System.Windows.Forms.Button()
        Me.AvailCompListBox = New System.Windows.Forms.ListBox()
        Me.OptCompGroupBox = New System.Windows.Forms.GroupBox()
        Me.OptCompListBox = New System.Windows.Forms.ListBox()
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.ResultRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.ReportButton = New System.Windows.Forms.Button()
        Me.TroutRadioButton = New System.Windows.Forms.RadioButton()
        Me.CarpRadioButton = New System.Windows.Forms.RadioButton()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.OptimizeButton = New System.Windows.Forms.Button()
        Me.All_inButton = New System.Windows.Forms.Button()
        Me.inButton = New System.Windows.Forms.Button()
        Me.OutButton = New System.Windows.Forms.Button()
        Me.All_outButton = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreOriginalDataBaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeciesInfo = New System.Windows.Forms.PictureBox()
        Me.SubstDataGroupBox.SuspendLayout()
        Me.AvailCompGroupBox.SuspendLayout()
        Me.OptCompGroupBox.SuspendLayout()
        Me.OptionsGroupBox.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SpeciesInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SubstDataGroupBox
        '
        Me.SubstDataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SubstDataGroupBox.Controls.Add(Me.DelButton)
        Me.SubstDataGroupBox.Controls.Add(Me.CopyButton)
        Me.SubstDataGroupBox.Controls.Add(Me.EditButton)
        Me.SubstDataGroupBox.Controls.Add(Me.AddButton)
        Me.SubstDataGroupBox.Controls.Add(Me.SubstanceListBox)
        Me.SubstDataGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SubstDataGroupBox.Location = New System.Drawing.Point(16, 51)
        Me.SubstDataGroupBox.Name = "SubstDataGroupBox"
        Me.SubstDataGroupBox.Size = New System.Drawing.Size(221, 364)
        Me.SubstDataGroupBox.TabIndex = 4
        Me.SubstDataGroupBox.TabStop = False
        Me.SubstDataGroupBox.Text = "Substance database"
        '
        'DelButton
        '
        Me.DelButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.DelButton.Location = New System.Drawing.Point(148, 313)
        Me.DelButton.Name = "DelButton"
        Me.DelButton.Size = New System.Drawing.Size(60, 42)
        Me.DelButton.TabIndex = 3
        Me.DelButton.Text = "Del"
        Me.DelButton.UseVisualStyleBackColor = True
        '
        'CopyButton
        '
        Me.CopyButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.CopyButton.Location = New System.Drawing.Point(82, 313)
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(60, 42)
        Me.CopyButton.TabIndex = 2
        Me.CopyButton.Text = "Copy"
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'EditButton
        '
        Me.EditButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.EditButton.Location = New System.Drawing.Point(16, 313)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(60, 42)
        Me.EditButton.TabIndex = 1
        Me.EditButton.Text = "Edit"
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.AddButton.Location = New System.Drawing.Point(16, 265)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(192, 42)
        Me.AddButton.TabIndex = 0
        Me.AddButton.Text = "Add substance"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'SubstanceListBox
        '
        Me.SubstanceListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SubstanceListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubstanceListBox.FormattingEnabled = True
        Me.SubstanceListBox.ItemHeight = 16
        Me.SubstanceListBox.Location = New System.Drawing.Point(16, 25)
        Me.SubstanceListBox.Name = "SubstanceListBox"
        Me.SubstanceListBox.Size = New System.Drawing.Size(192, 212)
        Me.SubstanceListBox.TabIndex = 0
        '
        'AvailCompGroupBox
        '
        Me.AvailCompGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AvailCompGroupBox.Controls.Add(Me.DetailsButton)
        Me.AvailCompGroupBox.Controls.Add(Me.AvailCompListBox)
        Me.AvailCompGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.AvailCompGroupBox.Location = New System.Drawing.Point(270, 51)
        Me.AvailCompGroupBox.Name = "AvailCompGroupBox"
        Me.AvailCompGroupBox.Size = New System.Drawing.Size(221, 364)
        Me.AvailCompGroupBox.TabIndex = 5
        Me.AvailCompGroupBox.TabStop = False
        Me.AvailCompGroupBox.Text = "Available Components"
        '
        'DetailsButton
        '
        Me.DetailsButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.DetailsButton.Location = New System.Drawing.Point(23, 313)
        Me.DetailsButton.Name = "DetailsButton"
        Me.DetailsButton.Size = New System.Drawing.Size(192, 42)
        Me.DetailsButton.TabIndex = 9
        Me.DetailsButton.Text = "Show details"
        Me.DetailsButton.UseVisualStyleBackColor = True
        '
        'AvailCompListBox
        '
        Me.AvailCompListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AvailCompListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvailCompListBox.FormattingEnabled = True
        Me.AvailCompListBox.ItemHeight = 16
        Me.AvailCompListBox.Location = New System.Drawing.Point(23, 25)
        Me.AvailCompListBox.Name = "AvailCompListBox"
        Me.AvailCompListBox.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.AvailCompListBox.Size = New System.Drawing.Size(192, 276)
        Me.AvailCompListBox.TabIndex = 8
        '
        'OptCompGroupBox
        '
        Me.OptCompGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.OptCompGroupBox.Controls.Add(Me.OptCompListBox)
        Me.OptCompGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.OptCompGroupBox.Location = New System.Drawing.Point(560, 53)
        Me.OptCompGroupBox.Name = "OptCompGroupBox"
        Me.OptCompGroupBox.Size = New System.Drawing.Size(239, 362)
        Me.OptCompGroupBox.TabIndex = 6
        Me.OptCompGroupBox.TabStop = False
        Me.OptCompGroupBox.Text = "Components in optimization"
        '
        'OptCompListBox
        '
        Me.OptCompListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptCompListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCompListBox.FormattingEnabled = True
        Me.OptCompListBox.ItemHeight = 16
        Me.OptCompListBox.Location = New System.Drawing.Point(6, 31)
        Me.OptCompListBox.Name = "OptCompListBox"
        Me.OptCompListBox.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.OptCompListBox.Size = New System.Drawing.Size(211, 324)
        Me.OptCompListBox.TabIndex = 9
        '
        'OptionsGroupBox
        '
        Me.OptionsGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptionsGroupBox.Controls.Add(Me.SpeciesInfo)
        Me.OptionsGroupBox.Controls.Add(Me.ResultRichTextBox)
        Me.OptionsGroupBox.Controls.Add(Me.ReportButton)
        Me.OptionsGroupBox.Controls.Add(Me.TroutRadioButton)
        Me.OptionsGroupBox.Controls.Add(Me.CarpRadioButton)
        Me.OptionsGroupBox.Controls.Add(Me.ExitButton)
        Me.OptionsGroupBox.Controls.Add(Me.OptimizeButton)
        Me.OptionsGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.OptionsGroupBox.Location = New System.Drawing.Point(835, 53)
        Me.OptionsGroupBox.Name = "OptionsGroupBox"
        Me.OptionsGroupBox.Size = New System.Drawing.Size(236, 362)
        Me.OptionsGroupBox.TabIndex = 7
        Me.OptionsGroupBox.TabStop = False
        Me.OptionsGroupBox.Text = "Options"
        '
        'ResultRichTextBox
        '
        Me.ResultRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultRichTextBox.Location = New System.Drawing.Point(8, 85)
        Me.ResultRichTextBox.Name = "ResultRichTextBox"
        Me.ResultRichTextBox.ReadOnly = True
        Me.ResultRichTextBox.Size = New System.Drawing.Size(223, 107)
        Me.ResultRichTextBox.TabIndex = 14
        Me.ResultRichTextBox.Text = ""
        Me.ResultRichTextBox.Visible = False
        '
        'ReportButton
        '
        Me.ReportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportButton.Location = New System.Drawing.Point(120, 215)
        Me.ReportButton.Name = "ReportButton"
        Me.ReportButton.Size = New System.Drawing.Size(111, 42)
        Me.ReportButton.TabIndex = 13
        Me.ReportButton.Text = "Report"
        Me.ReportButton.UseVisualStyleBackColor = True
        Me.ReportButton.Visible = False
        '
        'TroutRadioButton
        '
        Me.TroutRadioButton.AutoSize = True
        Me.TroutRadioButton.Location = New System.Drawing.Point(14, 55)
        Me.TroutRadioButton.Name = "TroutRadioButton"
        Me.TroutRadioButton.Size = New System.Drawing.Size(133, 24)
        Me.TroutRadioButton.TabIndex = 1
        Me.TroutRadioButton.Text = "Rainbow trout"
        Me.TroutRadioButton.UseVisualStyleBackColor = True
        '
        'CarpRadioButton
        '
        Me.CarpRadioButton.AutoSize = True
        Me.CarpRadioButton.Checked = True
        Me.CarpRadioButton.Location = New System.Drawing.Point(14, 33)
        Me.CarpRadioButton.Name = "CarpRadioButton"
        Me.CarpRadioButton.Size = New System.Drawing.Size(135, 24)
        Me.CarpRadioButton.TabIndex = 0
        Me.CarpRadioButton.TabStop = True
        Me.CarpRadioButton.Text = "Common carp"
        Me.CarpRadioButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExitButton.Location = New System.Drawing.Point(119, 311)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(111, 42)
        Me.ExitButton.TabIndex = 11
        Me.ExitButton.Text = "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'OptimizeButton
        '
        Me.OptimizeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptimizeButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.OptimizeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.OptimizeButton.ForeColor = System.Drawing.Color.White
        Me.OptimizeButton.Location = New System.Drawing.Point(119, 263)
        Me.OptimizeButton.Name = "OptimizeButton"
        Me.OptimizeButton.Size = New System.Drawing.Size(111, 42)
        Me.OptimizeButton.TabIndex = 10
        Me.OptimizeButton.Text = "Optimize"
        Me.OptimizeButton.UseVisualStyleBackColor = False
        '
        'All_inButton
        '
        Me.All_inButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.All_inButton.Location = New System.Drawing.Point(503, 86)
        Me.All_inButton.Name = "All_inButton"
        Me.All_inButton.Size = New System.Drawing.Size(51, 42)
        Me.All_inButton.TabIndex = 8
        Me.All_inButton.Text = "-->>"
        Me.All_inButton.UseVisualStyleBackColor = True
        '
        'inButton
        '
        Me.inButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.inButton.Location = New System.Drawing.Point(503, 181)
        Me.inButton.Name = "inButton"
        Me.inButton.Size = New System.Drawing.Size(51, 42)
        Me.inButton.TabIndex = 9
        Me.inButton.Text = "-->"
        Me.inButton.UseVisualStyleBackColor = True
        '
        'OutButton
        '
        Me.OutButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.OutButton.Location = New System.Drawing.Point(503, 229)
        Me.OutButton.Name = "OutButton"
        Me.OutButton.Size = New System.Drawing.Size(51, 42)
        Me.OutButton.TabIndex = 10
        Me.OutButton.Text = "<--"
        Me.OutButton.UseVisualStyleBackColor = True
        '
        'All_outButton
        '
        Me.All_outButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.All_outButton.Location = New System.Drawing.Point(503, 307)
        Me.All_outButton.Name = "All_outButton"
        Me.All_outButton.Size = New System.Drawing.Size(51, 42)
        Me.All_outButton.TabIndex = 11
        Me.All_outButton.Text = "<<--"
        Me.All_outButton.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramToolStripMenuItem, Me.InfoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1083, 28)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestoreOriginalDataBaseToolStripMenuItem, Me.SaveToolStripMenuItem, Me.CheckUpdatesToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(78, 24)
        Me.ProgramToolStripMenuItem.Text = "Program"
        '
        'RestoreOriginalDataBaseToolStripMenuItem
        '
        Me.RestoreOriginalDataBaseToolStripMenuItem.Name = "RestoreOriginalDataBaseToolStripMenuItem"
        Me.RestoreOriginalDataBaseToolStripMenuItem.Size = New System.Drawing.Size(254, 26)
        Me.RestoreOriginalDataBaseToolStripMenuItem.Text = "restore original data base"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(254, 26)
        Me.SaveToolStripMenuItem.Text = "save changes"
        '
        'CheckUpdatesToolStripMenuItem
        '
        Me.CheckUpdatesToolStripMenuItem.Name = "CheckUpdatesToolStripMenuItem"
        Me.CheckUpdatesToolStripMenuItem.Size = New System.Drawing.Size(254, 26)
        Me.CheckUpdatesToolStripMenuItem.Text = "updates"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(254, 26)
        Me.ExitToolStripMenuItem.Text = "exit"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(28, 24)
        Me.InfoToolStripMenuItem.Text = "?"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(125, 26)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(125, 26)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'SpeciesInfo
        '
        Me.SpeciesInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SpeciesInfo.BackgroundImage = CType(resources.GetObject("SpeciesInfo.BackgroundImage"), System.Drawing.Image)
        Me.SpeciesInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SpeciesInfo.Location = New System.Drawing.Point(211, 13)
        Me.SpeciesInfo.Name = "SpeciesInfo"
        Me.SpeciesInfo.Size = New System.Drawing.Size(19, 19)
        Me.SpeciesInfo.TabIndex = 15
        Me.SpeciesInfo.TabStop = False
        '
        'HauptForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1083, 427)
        Me.Controls.Add(Me.All_outButton)
        Me.Controls.Add(Me.OutButton)
        Me.Controls.Add(Me.inButton)
        Me.Controls.Add(Me.All_inButton)
        Me.Controls.Add(Me.OptionsGroupBox)
        Me.Controls.Add(Me.OptCompGroupBox)
        Me.Controls.Add(Me.AvailCompGroupBox)
        Me.Controls.Add(Me.SubstDataGroupBox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "HauptForm"
        Me.Text = "DietaryBurdenCalculator"
        Me.SubstDataGroupBox.ResumeLayout(False)
        Me.AvailCompGroupBox.ResumeLayout(False)
        Me.OptCompGroupBox.ResumeLayout(False)
        Me.OptionsGroupBox.ResumeLayout(False)
        Me.OptionsGroupBox.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.SpeciesInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SubstDataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DelButton As System.Windows.Forms.Button
    Friend WithEvents CopyButton As System.Windows.Forms.Button
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents SubstanceListBox As System.Windows.Forms.ListBox
    Friend WithEvents AvailCompGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DetailsButton As System.Windows.Forms.Button
    Friend WithEvents AvailCompListBox As System.Windows.Forms.ListBox
    Friend WithEvents OptCompGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents OptCompListBox As System.Windows.Forms.ListBox
    Friend WithEvents OptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents OptimizeButton As System.Windows.Forms.Button
    Friend WithEvents TroutRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CarpRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents All_inButton As System.Windows.Forms.Button
    Friend WithEvents inButton As System.Windows.Forms.Button
    Friend WithEvents OutButton As System.Windows.Forms.Button
    Friend WithEvents All_outButton As System.Windows.Forms.Button
    Friend WithEvents ReportButton As System.Windows.Forms.Button
    Friend WithEvents ResultRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreOriginalDataBaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeciesInfo As System.Windows.Forms.PictureBox
End Class
