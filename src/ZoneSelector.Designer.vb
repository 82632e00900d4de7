<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ZoneSelector
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.dgvZones = New System.Windows.Forms.DataGridView()
        Me.Selected = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.City = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Building = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Floor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Section = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnUnselect = New System.Windows.Forms.Button()
        CType(Me.dgvZones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(323, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Please select the target zones to paste settings to"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(471, 333)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Location = New System.Drawing.Point(371, 333)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 25)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'dgvZones
        '
        Me.dgvZones.AllowUserToAddRows = False
        Me.dgvZones.AllowUserToDeleteRows = False
        Me.dgvZones.AllowUserToOrderColumns = True
        Me.dgvZones.AllowUserToResizeRows = False
        Me.dgvZones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvZones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvZones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvZones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvZones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Selected, Me.City, Me.Building, Me.Floor, Me.Section, Me.Type})
        Me.dgvZones.Location = New System.Drawing.Point(12, 29)
        Me.dgvZones.Name = "dgvZones"
        Me.dgvZones.RowHeadersVisible = False
        Me.dgvZones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvZones.ShowEditingIcon = False
        Me.dgvZones.Size = New System.Drawing.Size(534, 285)
        Me.dgvZones.TabIndex = 23
        '
        'Selected
        '
        Me.Selected.DataPropertyName = "Selected"
        Me.Selected.FillWeight = 60.9137!
        Me.Selected.HeaderText = ""
        Me.Selected.Name = "Selected"
        '
        'City
        '
        Me.City.DataPropertyName = "City"
        Me.City.FillWeight = 107.8173!
        Me.City.HeaderText = "City"
        Me.City.Name = "City"
        Me.City.ReadOnly = True
        '
        'Building
        '
        Me.Building.DataPropertyName = "Building"
        Me.Building.FillWeight = 107.8173!
        Me.Building.HeaderText = "Building"
        Me.Building.Name = "Building"
        Me.Building.ReadOnly = True
        '
        'Floor
        '
        Me.Floor.DataPropertyName = "Floor"
        Me.Floor.FillWeight = 107.8173!
        Me.Floor.HeaderText = "Floor"
        Me.Floor.Name = "Floor"
        Me.Floor.ReadOnly = True
        '
        'Section
        '
        Me.Section.DataPropertyName = "Section"
        Me.Section.FillWeight = 107.8173!
        Me.Section.HeaderText = "Section"
        Me.Section.Name = "Section"
        Me.Section.ReadOnly = True
        '
        'Type
        '
        Me.Type.DataPropertyName = "Zone"
        Me.Type.FillWeight = 107.8173!
        Me.Type.HeaderText = "Zone"
        Me.Type.Name = "Type"
        Me.Type.ReadOnly = True
        '
        'btnSelect
        '
        Me.btnSelect.Enabled = False
        Me.btnSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect.Location = New System.Drawing.Point(12, 320)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(66, 21)
        Me.btnSelect.TabIndex = 24
        Me.btnSelect.Text = "Select"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnUnselect
        '
        Me.btnUnselect.Enabled = False
        Me.btnUnselect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnselect.Location = New System.Drawing.Point(93, 320)
        Me.btnUnselect.Name = "btnUnselect"
        Me.btnUnselect.Size = New System.Drawing.Size(66, 21)
        Me.btnUnselect.TabIndex = 25
        Me.btnUnselect.Text = "UnSelect"
        Me.btnUnselect.UseVisualStyleBackColor = True
        '
        'ZoneSelector
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(558, 368)
        Me.Controls.Add(Me.btnUnselect)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.dgvZones)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "ZoneSelector"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zones Selector"
        CType(Me.dgvZones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOk As Button
    Friend WithEvents dgvZones As DataGridView
    Friend WithEvents btnSelect As Button
    Friend WithEvents btnUnselect As Button
    Friend WithEvents Selected As DataGridViewCheckBoxColumn
    Friend WithEvents City As DataGridViewTextBoxColumn
    Friend WithEvents Building As DataGridViewTextBoxColumn
    Friend WithEvents Floor As DataGridViewTextBoxColumn
    Friend WithEvents Section As DataGridViewTextBoxColumn
    Friend WithEvents Type As DataGridViewTextBoxColumn
End Class
