<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyEditorTable
    Inherits System.Windows.Forms.DataGridView

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MyContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.MyDataSet = New System.Data.DataSet
        Me.MyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MyContextMenuStrip.SuspendLayout()
        CType(Me.MyDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MyContextMenuStrip
        '
        Me.MyContextMenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MyContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuDelete, Me.MenuRefresh})
        Me.MyContextMenuStrip.Name = "ContextMenuStrip1"
        Me.MyContextMenuStrip.Size = New System.Drawing.Size(154, 56)
        '
        'MenuDelete
        '
        Me.MenuDelete.Image = Global.galdelix.Controls.My.Resources.Resources.delete_icon
        Me.MenuDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuDelete.Name = "MenuDelete"
        Me.MenuDelete.Size = New System.Drawing.Size(153, 26)
        Me.MenuDelete.Text = "Удалить"
        '
        'MenuRefresh
        '
        Me.MenuRefresh.Image = Global.galdelix.Controls.My.Resources.Resources.reload_icon
        Me.MenuRefresh.Name = "MenuRefresh"
        Me.MenuRefresh.Size = New System.Drawing.Size(153, 26)
        Me.MenuRefresh.Text = "Обновить"
        '
        'MyDataSet
        '
        Me.MyDataSet.DataSetName = "MyDataSet"
        '
        'MyBindingSource
        '
        Me.MyBindingSource.DataSource = Me.MyDataSet
        Me.MyBindingSource.Position = 0
        '
        'MyEditorTable
        '
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RowTemplate.Height = 24
        Me.Size = New System.Drawing.Size(758, 279)
        Me.MyContextMenuStrip.ResumeLayout(False)
        CType(Me.MyDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRefresh As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MyDataSet As System.Data.DataSet
    Public WithEvents MyContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Public WithEvents MyBindingSource As System.Windows.Forms.BindingSource

End Class
