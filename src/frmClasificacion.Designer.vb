<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClasificacion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClasificacion))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.gbCategories = New System.Windows.Forms.GroupBox()
        Me.buAddCategorie = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lvCategorias = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txNewCategorie = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblRows = New System.Windows.Forms.Label()
        Me.gbCategories.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.AccessibleDescription = Nothing
        Me.ListView1.AccessibleName = Nothing
        resources.ApplyResources(Me.ListView1, "ListView1")
        Me.ListView1.BackgroundImage = Nothing
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Font = Nothing
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Name = "ListView1"
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Button2
        '
        Me.Button2.AccessibleDescription = Nothing
        Me.Button2.AccessibleName = Nothing
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.BackgroundImage = Nothing
        Me.Button2.Font = Nothing
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'gbCategories
        '
        Me.gbCategories.AccessibleDescription = Nothing
        Me.gbCategories.AccessibleName = Nothing
        resources.ApplyResources(Me.gbCategories, "gbCategories")
        Me.gbCategories.BackgroundImage = Nothing
        Me.gbCategories.Controls.Add(Me.buAddCategorie)
        Me.gbCategories.Controls.Add(Me.Label10)
        Me.gbCategories.Controls.Add(Me.lvCategorias)
        Me.gbCategories.Controls.Add(Me.txNewCategorie)
        Me.gbCategories.Font = Nothing
        Me.gbCategories.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbCategories.Name = "gbCategories"
        Me.gbCategories.TabStop = False
        '
        'buAddCategorie
        '
        Me.buAddCategorie.AccessibleDescription = Nothing
        Me.buAddCategorie.AccessibleName = Nothing
        resources.ApplyResources(Me.buAddCategorie, "buAddCategorie")
        Me.buAddCategorie.BackgroundImage = Nothing
        Me.buAddCategorie.Font = Nothing
        Me.buAddCategorie.Name = "buAddCategorie"
        Me.buAddCategorie.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = Nothing
        Me.Label10.AccessibleName = Nothing
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Font = Nothing
        Me.Label10.Name = "Label10"
        '
        'lvCategorias
        '
        Me.lvCategorias.AccessibleDescription = Nothing
        Me.lvCategorias.AccessibleName = Nothing
        resources.ApplyResources(Me.lvCategorias, "lvCategorias")
        Me.lvCategorias.BackgroundImage = Nothing
        Me.lvCategorias.CheckBoxes = True
        Me.lvCategorias.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lvCategorias.Font = Nothing
        Me.lvCategorias.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvCategorias.Name = "lvCategorias"
        Me.lvCategorias.UseCompatibleStateImageBehavior = False
        Me.lvCategorias.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'txNewCategorie
        '
        Me.txNewCategorie.AccessibleDescription = Nothing
        Me.txNewCategorie.AccessibleName = Nothing
        resources.ApplyResources(Me.txNewCategorie, "txNewCategorie")
        Me.txNewCategorie.BackColor = System.Drawing.Color.White
        Me.txNewCategorie.BackgroundImage = Nothing
        Me.txNewCategorie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txNewCategorie.Font = Nothing
        Me.txNewCategorie.ForeColor = System.Drawing.Color.FromArgb(CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.txNewCategorie.Name = "txNewCategorie"
        '
        'Button1
        '
        Me.Button1.AccessibleDescription = Nothing
        Me.Button1.AccessibleName = Nothing
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.BackgroundImage = Nothing
        Me.Button1.Font = Nothing
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblRows
        '
        Me.lblRows.AccessibleDescription = Nothing
        Me.lblRows.AccessibleName = Nothing
        resources.ApplyResources(Me.lblRows, "lblRows")
        Me.lblRows.Font = Nothing
        Me.lblRows.Name = "lblRows"
        '
        'frmClasificacion
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.lblRows)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.gbCategories)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Button2)
        Me.Font = Nothing
        Me.Icon = My.Resources.Resources.MainIco
        Me.Name = "frmClasificacion"
        Me.gbCategories.ResumeLayout(False)
        Me.gbCategories.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents gbCategories As System.Windows.Forms.GroupBox
    Friend WithEvents buAddCategorie As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lvCategorias As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txNewCategorie As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblRows As System.Windows.Forms.Label
End Class
