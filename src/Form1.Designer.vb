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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.BinaryDialog = New System.Windows.Forms.OpenFileDialog()
        Me.GenerateFilesButton = New System.Windows.Forms.Button()
        Me.SelectTiosButton = New System.Windows.Forms.Button()
        Me.Explanation = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.AddTPCButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TPCDialog = New System.Windows.Forms.OpenFileDialog()
        Me.FilesToConvert = New System.Windows.Forms.ListView()
        Me.Filename = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Status = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'BinaryDialog
        '
        Me.BinaryDialog.DefaultExt = "bin"
        Me.BinaryDialog.Filter = "TiOS Binaries|*.bin|All files|*.*"
        Me.BinaryDialog.Title = "Select the TiOS Binary File"
        '
        'GenerateFilesButton
        '
        Me.GenerateFilesButton.Enabled = False
        Me.GenerateFilesButton.Location = New System.Drawing.Point(318, 43)
        Me.GenerateFilesButton.Name = "GenerateFilesButton"
        Me.GenerateFilesButton.Size = New System.Drawing.Size(113, 25)
        Me.GenerateFilesButton.TabIndex = 2
        Me.GenerateFilesButton.Text = "Generate Binaries"
        Me.GenerateFilesButton.UseVisualStyleBackColor = True
        '
        'SelectTiosButton
        '
        Me.SelectTiosButton.Location = New System.Drawing.Point(34, 43)
        Me.SelectTiosButton.Name = "SelectTiosButton"
        Me.SelectTiosButton.Size = New System.Drawing.Size(114, 25)
        Me.SelectTiosButton.TabIndex = 2
        Me.SelectTiosButton.Text = "Select TiOS Binary"
        Me.SelectTiosButton.UseVisualStyleBackColor = True
        '
        'Explanation
        '
        Me.Explanation.Location = New System.Drawing.Point(5, 5)
        Me.Explanation.Name = "Explanation"
        Me.Explanation.Size = New System.Drawing.Size(426, 30)
        Me.Explanation.TabIndex = 3
        Me.Explanation.Text = "Generate ready-to-distribute Alderia BASIC binaries with your own compiled project " & _
            "in three easy steps:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 28)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "1."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(162, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 28)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "2."
        '
        'AddTPCButton
        '
        Me.AddTPCButton.Enabled = False
        Me.AddTPCButton.Location = New System.Drawing.Point(187, 43)
        Me.AddTPCButton.Name = "AddTPCButton"
        Me.AddTPCButton.Size = New System.Drawing.Size(92, 25)
        Me.AddTPCButton.TabIndex = 2
        Me.AddTPCButton.Text = "Add TPC File(s)"
        Me.AddTPCButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(294, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 28)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "3."
        '
        'TPCDialog
        '
        Me.TPCDialog.DefaultExt = "tpc"
        Me.TPCDialog.Filter = "Compiled Alderia BASIC Projects|*.tpc|All files|*.*"
        Me.TPCDialog.Multiselect = True
        Me.TPCDialog.Title = "Select one of more TPC files"
        '
        'FilesToConvert
        '
        Me.FilesToConvert.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Filename, Me.Status})
        Me.FilesToConvert.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.FilesToConvert.Location = New System.Drawing.Point(9, 75)
        Me.FilesToConvert.Name = "FilesToConvert"
        Me.FilesToConvert.Size = New System.Drawing.Size(423, 153)
        Me.FilesToConvert.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.FilesToConvert.TabIndex = 5
        Me.FilesToConvert.UseCompatibleStateImageBehavior = False
        Me.FilesToConvert.View = System.Windows.Forms.View.Details
        '
        'Filename
        '
        Me.Filename.Text = "Filename"
        Me.Filename.Width = 353
        '
        'Status
        '
        Me.Status.Text = "Status"
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveItemToolStripMenuItem})
        Me.ContextMenu.Name = "ContextMenu"
        Me.ContextMenu.Size = New System.Drawing.Size(139, 26)
        Me.ContextMenu.Text = "Moo"
        '
        'RemoveItemToolStripMenuItem
        '
        Me.RemoveItemToolStripMenuItem.Name = "RemoveItemToolStripMenuItem"
        Me.RemoveItemToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.RemoveItemToolStripMenuItem.Text = "Remove File"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 233)
        Me.Controls.Add(Me.FilesToConvert)
        Me.Controls.Add(Me.Explanation)
        Me.Controls.Add(Me.GenerateFilesButton)
        Me.Controls.Add(Me.SelectTiosButton)
        Me.Controls.Add(Me.AddTPCButton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Alderia BinMerger"
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BinaryDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GenerateFilesButton As System.Windows.Forms.Button
    Friend WithEvents SelectTiosButton As System.Windows.Forms.Button
    Friend WithEvents Explanation As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AddTPCButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TPCDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FilesToConvert As System.Windows.Forms.ListView
    Friend WithEvents Filename As System.Windows.Forms.ColumnHeader
    Friend WithEvents Status As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
