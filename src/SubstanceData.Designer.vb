<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubstanceData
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
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.ResidueDataGridView = New System.Windows.Forms.DataGridView()
        Me.CropColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CommodityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResidueInputColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResidueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResidueInputLabel = New System.Windows.Forms.Label()
        Me.ResidueInputComboBox = New System.Windows.Forms.ComboBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DiscardButton = New System.Windows.Forms.Button()
        CType(Me.ResidueDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.NameLabel.Location = New System.Drawing.Point(12, 15)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(88, 20)
        Me.NameLabel.TabIndex = 0
        Me.NameLabel.Text = "Substance"
        '
        'NameTextBox
        '
        Me.NameTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.NameTextBox.Location = New System.Drawing.Point(121, 12)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(300, 26)
        Me.NameTextBox.TabIndex = 1
        '
        'ResidueDataGridView
        '
        Me.ResidueDataGridView.AllowUserToAddRows = False
        Me.ResidueDataGridView.AllowUserToDeleteRows = False
        Me.ResidueDataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResidueDataGridView.BackgroundColor = System.Drawing.Color.White
        Me.ResidueDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResidueDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CropColumn, Me.CommodityColumn, Me.ResidueInputColumn, Me.ResidueColumn})
        Me.ResidueDataGridView.Location = New System.Drawing.Point(12, 50)
        Me.ResidueDataGridView.Name = "ResidueDataGridView"
        Me.ResidueDataGridView.RowHeadersVisible = False
        Me.ResidueDataGridView.RowTemplate.Height = 24
        Me.ResidueDataGridView.Size = New System.Drawing.Size(660, 330)
        Me.ResidueDataGridView.TabIndex = 2
        '
        'CropColumn
        '
        Me.CropColumn.HeaderText = "Crop"
        Me.CropColumn.Name = "CropColumn"
        Me.CropColumn.ReadOnly = True
        Me.CropColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CropColumn.Width = 150
        '
        'CommodityColumn
        '
        Me.CommodityColumn.HeaderText = "Commodity"
        Me.CommodityColumn.Name = "CommodityColumn"
        Me.CommodityColumn.ReadOnly = True
        Me.CommodityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CommodityColumn.Width = 150
        '
        'ResidueInputColumn
        '
        Me.ResidueInputColumn.HeaderText = "Residue input value"
        Me.ResidueInputColumn.Name = "ResidueInputColumn"
        Me.ResidueInputColumn.ReadOnly = True
        Me.ResidueInputColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ResidueInputColumn.Width = 160
        '
        'ResidueColumn
        '
        Me.ResidueColumn.HeaderText = "Residue (mg/kg)"
        Me.ResidueColumn.Name = "ResidueColumn"
        Me.ResidueColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ResidueColumn.Width = 150
        '
        'ResidueInputLabel
        '
        Me.ResidueInputLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ResidueInputLabel.AutoSize = True
        Me.ResidueInputLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ResidueInputLabel.Location = New System.Drawing.Point(12, 403)
        Me.ResidueInputLabel.Name = "ResidueInputLabel"
        Me.ResidueInputLabel.Size = New System.Drawing.Size(150, 20)
        Me.ResidueInputLabel.TabIndex = 3
        Me.ResidueInputLabel.Text = "Residue input value"
        '
        'ResidueInputComboBox
        '
        Me.ResidueInputComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ResidueInputComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ResidueInputComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ResidueInputComboBox.Location = New System.Drawing.Point(180, 400)
        Me.ResidueInputComboBox.Name = "ResidueInputComboBox"
        Me.ResidueInputComboBox.Size = New System.Drawing.Size(120, 28)
        Me.ResidueInputComboBox.TabIndex = 4
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(464, 390)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(101, 46)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'DiscardButton
        '
        Me.DiscardButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DiscardButton.Location = New System.Drawing.Point(571, 390)
        Me.DiscardButton.Name = "DiscardButton"
        Me.DiscardButton.Size = New System.Drawing.Size(101, 46)
        Me.DiscardButton.TabIndex = 6
        Me.DiscardButton.Text = "Cancel"
        Me.DiscardButton.UseVisualStyleBackColor = True
        '
        'SubstanceData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(684, 446)
        Me.Controls.Add(Me.DiscardButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ResidueInputComboBox)
        Me.Controls.Add(Me.ResidueInputLabel)
        Me.Controls.Add(Me.ResidueDataGridView)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.NameLabel)
        Me.Name = "SubstanceData"
        Me.Text = "Substance data"
        CType(Me.ResidueDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ResidueDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents CropColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CommodityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResidueInputColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResidueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResidueInputLabel As System.Windows.Forms.Label
    Friend WithEvents ResidueInputComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents DiscardButton As System.Windows.Forms.Button
End Class
