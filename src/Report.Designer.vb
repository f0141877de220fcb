<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Report))
        Me.SubstanceLabel = New System.Windows.Forms.Label()
        Me.SpeciesLabel = New System.Windows.Forms.Label()
        Me.SubstanceTextBox = New System.Windows.Forms.TextBox()
        Me.SpeciesTextBox = New System.Windows.Forms.TextBox()
        Me.ResultTabControl = New System.Windows.Forms.TabControl()
        Me.ReportTextTabPage = New System.Windows.Forms.TabPage()
        Me.ReportRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.ChartTabPage = New System.Windows.Forms.TabPage()
        Me.ChartResultComboBox = New System.Windows.Forms.ComboBox()
        Me.ResultChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TableTabPage = New System.Windows.Forms.TabPage()
        Me.TableRichTextBox = New System.Windows.Forms.RichTextBox()
        Me.ResultDataGridView = New System.Windows.Forms.DataGridView()
        Me.DoneButton = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.SpeichernToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveAllToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.DruckenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.KopierenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HilfeToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ResultTabControl.SuspendLayout()
        Me.ReportTextTabPage.SuspendLayout()
        Me.ChartTabPage.SuspendLayout()
        CType(Me.ResultChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableTabPage.SuspendLayout()
        CType(Me.ResultDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SubstanceLabel
        '
        Me.SubstanceLabel.AutoSize = True
        Me.SubstanceLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SubstanceLabel.Location = New System.Drawing.Point(27, 29)
        Me.SubstanceLabel.Name = "SubstanceLabel"
        Me.SubstanceLabel.Size = New System.Drawing.Size(88, 20)
        Me.SubstanceLabel.TabIndex = 0
        Me.SubstanceLabel.Text = "Substance"
        '
        'SpeciesLabel
        '
        Me.SpeciesLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SpeciesLabel.AutoSize = True
        Me.SpeciesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SpeciesLabel.Location = New System.Drawing.Point(426, 29)
        Me.SpeciesLabel.Name = "SpeciesLabel"
        Me.SpeciesLabel.Size = New System.Drawing.Size(69, 20)
        Me.SpeciesLabel.TabIndex = 1
        Me.SpeciesLabel.Text = "Species"
        '
        'SubstanceTextBox
        '
        Me.SubstanceTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SubstanceTextBox.Location = New System.Drawing.Point(121, 32)
        Me.SubstanceTextBox.Name = "SubstanceTextBox"
        Me.SubstanceTextBox.ReadOnly = True
        Me.SubstanceTextBox.Size = New System.Drawing.Size(249, 15)
        Me.SubstanceTextBox.TabIndex = 2
        Me.SubstanceTextBox.Text = "Substancename"
        '
        'SpeciesTextBox
        '
        Me.SpeciesTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SpeciesTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SpeciesTextBox.Location = New System.Drawing.Point(523, 30)
        Me.SpeciesTextBox.Name = "SpeciesTextBox"
        Me.SpeciesTextBox.ReadOnly = True
        Me.SpeciesTextBox.Size = New System.Drawing.Size(192, 15)
        Me.SpeciesTextBox.TabIndex = 3
        Me.SpeciesTextBox.Text = "Speciesname"
        '
        'ResultTabControl
        '
        Me.ResultTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultTabControl.Controls.Add(Me.ReportTextTabPage)
        Me.ResultTabControl.Controls.Add(Me.ChartTabPage)
        Me.ResultTabControl.Controls.Add(Me.TableTabPage)
        Me.ResultTabControl.Location = New System.Drawing.Point(12, 53)
        Me.ResultTabControl.Name = "ResultTabControl"
        Me.ResultTabControl.SelectedIndex = 0
        Me.ResultTabControl.Size = New System.Drawing.Size(790, 417)
        Me.ResultTabControl.TabIndex = 4
        '
        'ReportTextTabPage
        '
        Me.ReportTextTabPage.Controls.Add(Me.ReportRichTextBox)
        Me.ReportTextTabPage.Location = New System.Drawing.Point(4, 25)
        Me.ReportTextTabPage.Name = "ReportTextTabPage"
        Me.ReportTextTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ReportTextTabPage.Size = New System.Drawing.Size(782, 388)
        Me.ReportTextTabPage.TabIndex = 0
        Me.ReportTextTabPage.Text = "Report"
        Me.ReportTextTabPage.UseVisualStyleBackColor = True
        '
        'ReportRichTextBox
        '
        Me.ReportRichTextBox.BackColor = System.Drawing.Color.White
        Me.ReportRichTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportRichTextBox.Location = New System.Drawing.Point(3, 3)
        Me.ReportRichTextBox.Name = "ReportRichTextBox"
        Me.ReportRichTextBox.ReadOnly = True
        Me.ReportRichTextBox.Size = New System.Drawing.Size(776, 382)
        Me.ReportRichTextBox.TabIndex = 0
        Me.ReportRichTextBox.Text = ""
        '
        'ChartTabPage
        '
        Me.ChartTabPage.Controls.Add(Me.ChartResultComboBox)
        Me.ChartTabPage.Controls.Add(Me.ResultChart)
        Me.ChartTabPage.Location = New System.Drawing.Point(4, 25)
        Me.ChartTabPage.Name = "ChartTabPage"
        Me.ChartTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ChartTabPage.Size = New System.Drawing.Size(782, 388)
        Me.ChartTabPage.TabIndex = 1
        Me.ChartTabPage.Text = "Chart"
        Me.ChartTabPage.UseVisualStyleBackColor = True
        '
        'ChartResultComboBox
        '
        Me.ChartResultComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartResultComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ChartResultComboBox.FormattingEnabled = True
        Me.ChartResultComboBox.Location = New System.Drawing.Point(634, 19)
        Me.ChartResultComboBox.Name = "ChartResultComboBox"
        Me.ChartResultComboBox.Size = New System.Drawing.Size(142, 24)
        Me.ChartResultComboBox.TabIndex = 1
        '
        'ResultChart
        '
        Me.ResultChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea1.Name = "ChartArea1"
        Me.ResultChart.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.ResultChart.Legends.Add(Legend1)
        Me.ResultChart.Location = New System.Drawing.Point(6, 9)
        Me.ResultChart.Name = "ResultChart"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.ResultChart.Series.Add(Series1)
        Me.ResultChart.Size = New System.Drawing.Size(637, 373)
        Me.ResultChart.TabIndex = 0
        Me.ResultChart.Text = "Chart"
        '
        'TableTabPage
        '
        Me.TableTabPage.Controls.Add(Me.TableRichTextBox)
        Me.TableTabPage.Controls.Add(Me.ResultDataGridView)
        Me.TableTabPage.Location = New System.Drawing.Point(4, 25)
        Me.TableTabPage.Name = "TableTabPage"
        Me.TableTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.TableTabPage.Size = New System.Drawing.Size(782, 388)
        Me.TableTabPage.TabIndex = 2
        Me.TableTabPage.Text = "Table"
        Me.TableTabPage.UseVisualStyleBackColor = True
        '
        'TableRichTextBox
        '
        Me.TableRichTextBox.Location = New System.Drawing.Point(475, 155)
        Me.TableRichTextBox.Name = "TableRichTextBox"
        Me.TableRichTextBox.Size = New System.Drawing.Size(154, 56)
        Me.TableRichTextBox.TabIndex = 1
        Me.TableRichTextBox.Text = ""
        Me.TableRichTextBox.Visible = False
        '
        'ResultDataGridView
        '
        Me.ResultDataGridView.AllowUserToAddRows = False
        Me.ResultDataGridView.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.ResultDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ResultDataGridView.BackgroundColor = System.Drawing.Color.White
        Me.ResultDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultDataGridView.GridColor = System.Drawing.SystemColors.ActiveCaption
        Me.ResultDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.ResultDataGridView.Name = "ResultDataGridView"
        Me.ResultDataGridView.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(146, Byte), Integer), CType(CType(116, Byte), Integer))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        Me.ResultDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.ResultDataGridView.RowTemplate.Height = 24
        Me.ResultDataGridView.Size = New System.Drawing.Size(776, 382)
        Me.ResultDataGridView.TabIndex = 0
        '
        'DoneButton
        '
        Me.DoneButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DoneButton.Location = New System.Drawing.Point(701, 476)
        Me.DoneButton.Name = "DoneButton"
        Me.DoneButton.Size = New System.Drawing.Size(101, 46)
        Me.DoneButton.TabIndex = 5
        Me.DoneButton.Text = "Done"
        Me.DoneButton.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpeichernToolStripButton, Me.SaveAllToolStripButton1, Me.DruckenToolStripButton, Me.toolStripSeparator, Me.KopierenToolStripButton, Me.toolStripSeparator1, Me.HilfeToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(814, 27)
        Me.ToolStrip1.TabIndex = 76
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'SpeichernToolStripButton
        '
        Me.SpeichernToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SpeichernToolStripButton.Image = CType(resources.GetObject("SpeichernToolStripButton.Image"), System.Drawing.Image)
        Me.SpeichernToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SpeichernToolStripButton.Name = "SpeichernToolStripButton"
        Me.SpeichernToolStripButton.Size = New System.Drawing.Size(24, 24)
        Me.SpeichernToolStripButton.Text = "&Save"
        '
        'SaveAllToolStripButton1
        '
        Me.SaveAllToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveAllToolStripButton1.Image = CType(resources.GetObject("SaveAllToolStripButton1.Image"), System.Drawing.Image)
        Me.SaveAllToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveAllToolStripButton1.Name = "SaveAllToolStripButton1"
        Me.SaveAllToolStripButton1.Size = New System.Drawing.Size(24, 24)
        Me.SaveAllToolStripButton1.Text = "Save all"
        '
        'DruckenToolStripButton
        '
        Me.DruckenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DruckenToolStripButton.Image = CType(resources.GetObject("DruckenToolStripButton.Image"), System.Drawing.Image)
        Me.DruckenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DruckenToolStripButton.Name = "DruckenToolStripButton"
        Me.DruckenToolStripButton.Size = New System.Drawing.Size(24, 24)
        Me.DruckenToolStripButton.Text = "&Print"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 27)
        '
        'KopierenToolStripButton
        '
        Me.KopierenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.KopierenToolStripButton.Image = CType(resources.GetObject("KopierenToolStripButton.Image"), System.Drawing.Image)
        Me.KopierenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KopierenToolStripButton.Name = "KopierenToolStripButton"
        Me.KopierenToolStripButton.Size = New System.Drawing.Size(24, 24)
        Me.KopierenToolStripButton.Text = "&Copy"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'HilfeToolStripButton
        '
        Me.HilfeToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HilfeToolStripButton.Image = CType(resources.GetObject("HilfeToolStripButton.Image"), System.Drawing.Image)
        Me.HilfeToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HilfeToolStripButton.Name = "HilfeToolStripButton"
        Me.HilfeToolStripButton.Size = New System.Drawing.Size(24, 24)
        Me.HilfeToolStripButton.Text = "Help"
        '
        'Report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(814, 526)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.DoneButton)
        Me.Controls.Add(Me.ResultTabControl)
        Me.Controls.Add(Me.SpeciesTextBox)
        Me.Controls.Add(Me.SubstanceTextBox)
        Me.Controls.Add(Me.SpeciesLabel)
        Me.Controls.Add(Me.SubstanceLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Report"
        Me.Text = "Report"
        Me.ResultTabControl.ResumeLayout(False)
        Me.ReportTextTabPage.ResumeLayout(False)
        Me.ChartTabPage.ResumeLayout(False)
        CType(Me.ResultChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableTabPage.ResumeLayout(False)
        CType(Me.ResultDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SubstanceLabel As System.Windows.Forms.Label
    Friend WithEvents SpeciesLabel As System.Windows.Forms.Label
    Friend WithEvents SubstanceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SpeciesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ResultTabControl As System.Windows.Forms.TabControl
    Friend WithEvents ReportTextTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ReportRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents ChartTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ResultChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TableTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ChartResultComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ResultDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents DoneButton As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents SpeichernToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveAllToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DruckenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KopierenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HilfeToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableRichTextBox As System.Windows.Forms.RichTextBox
End Class
