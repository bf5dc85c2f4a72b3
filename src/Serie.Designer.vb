<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Serie
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Serie))
        Me.SerieDataGridView = New System.Windows.Forms.DataGridView()
        Me.SerieDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingSourceSerie = New System.Windows.Forms.BindingSource(Me.components)
        Me.MonnaieDBDataSet = New Collec.MonnaieDBDataSet()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.SerieBindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton()
        Me.SerieBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.SerieTableAdapter = New Collec.MonnaieDBDataSetTableAdapters.SerieTableAdapter()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        CType(Me.SerieDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSourceSerie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MonnaieDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerieBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SerieBindingNavigator.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerieDataGridView
        '
        Me.SerieDataGridView.AllowUserToAddRows = False
        Me.SerieDataGridView.AllowUserToDeleteRows = False
        Me.SerieDataGridView.AllowUserToResizeColumns = False
        Me.SerieDataGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.SerieDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.SerieDataGridView.AutoGenerateColumns = False
        Me.SerieDataGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.SerieDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SerieDataGridView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.SerieDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerieDataGridViewTextBoxColumn})
        Me.SerieDataGridView.DataSource = Me.BindingSourceSerie
        Me.SerieDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SerieDataGridView.Location = New System.Drawing.Point(0, 25)
        Me.SerieDataGridView.Name = "SerieDataGridView"
        Me.SerieDataGridView.RowHeadersWidth = 20
        Me.SerieDataGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SerieDataGridView.Size = New System.Drawing.Size(386, 335)
        Me.SerieDataGridView.TabIndex = 3
        '
        'SerieDataGridViewTextBoxColumn
        '
        Me.SerieDataGridViewTextBoxColumn.DataPropertyName = "Serie"
        Me.SerieDataGridViewTextBoxColumn.HeaderText = "Serie"
        Me.SerieDataGridViewTextBoxColumn.Name = "SerieDataGridViewTextBoxColumn"
        Me.SerieDataGridViewTextBoxColumn.Width = 500
        '
        'BindingSourceSerie
        '
        Me.BindingSourceSerie.DataMember = "Serie"
        Me.BindingSourceSerie.DataSource = Me.MonnaieDBDataSet
        '
        'MonnaieDBDataSet
        '
        Me.MonnaieDBDataSet.DataSetName = "MonnaieDBDataSet"
        Me.MonnaieDBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Atteindre le premier enregistrement"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Précédent"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 21)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Position actuelle"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(37, 22)
        Me.BindingNavigatorCountItem.Text = "de {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Nombre total d'éléments"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Suivant"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Atteindre le dernier enregistrement"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorAddNewItem.Text = "Ajouter nouveau"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorDeleteItem.Text = "Supprimer"
        '
        'SerieBindingNavigatorSaveItem
        '
        Me.SerieBindingNavigatorSaveItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SerieBindingNavigatorSaveItem.Image = CType(resources.GetObject("SerieBindingNavigatorSaveItem.Image"), System.Drawing.Image)
        Me.SerieBindingNavigatorSaveItem.Name = "SerieBindingNavigatorSaveItem"
        Me.SerieBindingNavigatorSaveItem.Size = New System.Drawing.Size(23, 22)
        Me.SerieBindingNavigatorSaveItem.Text = "Enregistrer les données"
        '
        'SerieBindingNavigator
        '
        Me.SerieBindingNavigator.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.SerieBindingNavigator.BindingSource = Me.BindingSourceSerie
        Me.SerieBindingNavigator.CountItem = Me.BindingNavigatorCountItem
        Me.SerieBindingNavigator.DeleteItem = Nothing
        Me.SerieBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem, Me.SerieBindingNavigatorSaveItem, Me.ToolStripButton1})
        Me.SerieBindingNavigator.Location = New System.Drawing.Point(0, 0)
        Me.SerieBindingNavigator.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.SerieBindingNavigator.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.SerieBindingNavigator.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.SerieBindingNavigator.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.SerieBindingNavigator.Name = "SerieBindingNavigator"
        Me.SerieBindingNavigator.PositionItem = Me.BindingNavigatorPositionItem
        Me.SerieBindingNavigator.Size = New System.Drawing.Size(386, 25)
        Me.SerieBindingNavigator.TabIndex = 0
        Me.SerieBindingNavigator.Text = "BindingNavigator1"
        '
        'SerieTableAdapter
        '
        Me.SerieTableAdapter.ClearBeforeFill = True
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(26, 22)
        Me.ToolStripButton1.Text = "Supprimer les élèments non utilisés"
        '
        'Serie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(386, 360)
        Me.Controls.Add(Me.SerieDataGridView)
        Me.Controls.Add(Me.SerieBindingNavigator)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Serie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ajouter ou supprimer des séries"
        CType(Me.SerieDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSourceSerie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MonnaieDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingSourceSerie.Sort = "Serie"
        CType(Me.SerieBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SerieBindingNavigator.ResumeLayout(False)
        Me.SerieBindingNavigator.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SerieDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents SerieBindingNavigatorSaveItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents SerieBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingSourceSerie As System.Windows.Forms.BindingSource
    Friend WithEvents MonnaieDBDataSet As Collec.MonnaieDBDataSet
    Friend WithEvents SerieTableAdapter As Collec.MonnaieDBDataSetTableAdapters.SerieTableAdapter
    Friend WithEvents SerieDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButton1 As ToolStripButton
End Class
