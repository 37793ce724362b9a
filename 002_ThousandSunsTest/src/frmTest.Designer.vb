<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTest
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
        Me.dgResult = New System.Windows.Forms.DataGridView
        Me.btnGenerate = New System.Windows.Forms.Button
        Me.numQuantity = New System.Windows.Forms.NumericUpDown
        Me.Index = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.WorldType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Diameter = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gravity = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Atmosphere = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Climate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hydro = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Pop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Gov = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Law = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TL = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Hook = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnSave = New System.Windows.Forms.Button
        CType(Me.dgResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numQuantity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgResult
        '
        Me.dgResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Index, Me.WorldType, Me.Diameter, Me.Gravity, Me.Atmosphere, Me.Climate, Me.Hydro, Me.Pop, Me.Gov, Me.Law, Me.TL, Me.Hook})
        Me.dgResult.Location = New System.Drawing.Point(11, 38)
        Me.dgResult.Name = "dgResult"
        Me.dgResult.Size = New System.Drawing.Size(958, 468)
        Me.dgResult.TabIndex = 0
        '
        'btnGenerate
        '
        Me.btnGenerate.Location = New System.Drawing.Point(11, 10)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(104, 22)
        Me.btnGenerate.TabIndex = 1
        Me.btnGenerate.Text = "Generate"
        Me.btnGenerate.UseVisualStyleBackColor = True
        '
        'numQuantity
        '
        Me.numQuantity.Location = New System.Drawing.Point(121, 12)
        Me.numQuantity.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.numQuantity.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numQuantity.Name = "numQuantity"
        Me.numQuantity.Size = New System.Drawing.Size(48, 20)
        Me.numQuantity.TabIndex = 3
        Me.numQuantity.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Index
        '
        Me.Index.HeaderText = "#"
        Me.Index.Name = "Index"
        Me.Index.Width = 50
        '
        'WorldType
        '
        Me.WorldType.HeaderText = "World Type"
        Me.WorldType.Name = "WorldType"
        Me.WorldType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.WorldType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Diameter
        '
        Me.Diameter.HeaderText = "Diameter"
        Me.Diameter.Name = "Diameter"
        '
        'Gravity
        '
        Me.Gravity.HeaderText = "G"
        Me.Gravity.Name = "Gravity"
        Me.Gravity.Width = 30
        '
        'Atmosphere
        '
        Me.Atmosphere.HeaderText = "Atmosphere"
        Me.Atmosphere.Name = "Atmosphere"
        '
        'Climate
        '
        Me.Climate.HeaderText = "Climate"
        Me.Climate.Name = "Climate"
        '
        'Hydro
        '
        Me.Hydro.HeaderText = "Hyd"
        Me.Hydro.Name = "Hydro"
        Me.Hydro.Width = 40
        '
        'Pop
        '
        Me.Pop.HeaderText = "Pop"
        Me.Pop.Name = "Pop"
        Me.Pop.Width = 50
        '
        'Gov
        '
        Me.Gov.HeaderText = "Gov"
        Me.Gov.Name = "Gov"
        '
        'Law
        '
        Me.Law.HeaderText = "Law"
        Me.Law.Name = "Law"
        Me.Law.Width = 30
        '
        'TL
        '
        Me.TL.HeaderText = "TL"
        Me.TL.Name = "TL"
        Me.TL.Width = 35
        '
        'Hook
        '
        Me.Hook.HeaderText = "Hook"
        Me.Hook.Name = "Hook"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(184, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(87, 20)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'frmTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(981, 518)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.numQuantity)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.dgResult)
        Me.Name = "frmTest"
        Me.Text = "Thousand Sun Test"
        CType(Me.dgResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numQuantity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgResult As System.Windows.Forms.DataGridView
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents numQuantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Index As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WorldType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diameter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gravity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Atmosphere As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Climate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hydro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gov As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Law As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hook As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSave As System.Windows.Forms.Button

End Class
