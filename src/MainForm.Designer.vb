<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.TitleBox = New System.Windows.Forms.TextBox()
        Me.CheckButton = New System.Windows.Forms.Button()
        Me.RequirementsList = New System.Windows.Forms.ListView()
        Me.PartColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GameColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PCColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'TitleBox
        '
        Me.TitleBox.Location = New System.Drawing.Point(12, 12)
        Me.TitleBox.Name = "TitleBox"
        Me.TitleBox.Size = New System.Drawing.Size(479, 20)
        Me.TitleBox.TabIndex = 0
        '
        'CheckButton
        '
        Me.CheckButton.Location = New System.Drawing.Point(497, 10)
        Me.CheckButton.Name = "CheckButton"
        Me.CheckButton.Size = New System.Drawing.Size(75, 23)
        Me.CheckButton.TabIndex = 1
        Me.CheckButton.Text = "Check"
        Me.CheckButton.UseVisualStyleBackColor = True
        '
        'RequirementsList
        '
        Me.RequirementsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PartColumn, Me.GameColumn, Me.PCColumn})
        Me.RequirementsList.Location = New System.Drawing.Point(12, 39)
        Me.RequirementsList.Name = "RequirementsList"
        Me.RequirementsList.Size = New System.Drawing.Size(560, 210)
        Me.RequirementsList.TabIndex = 2
        Me.RequirementsList.UseCompatibleStateImageBehavior = False
        Me.RequirementsList.View = System.Windows.Forms.View.Details
        '
        'PartColumn
        '
        Me.PartColumn.Text = "Part"
        Me.PartColumn.Width = 80
        '
        'GameColumn
        '
        Me.GameColumn.Text = "Game"
        Me.GameColumn.Width = 220
        '
        'PCColumn
        '
        Me.PCColumn.Text = "This PC"
        Me.PCColumn.Width = 255
        '
        'MainForm
        '
        Me.AcceptButton = Me.CheckButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 261)
        Me.Controls.Add(Me.RequirementsList)
        Me.Controls.Add(Me.CheckButton)
        Me.Controls.Add(Me.TitleBox)
        Me.Name = "MainForm"
        Me.Text = "PriveRen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TitleBox As System.Windows.Forms.TextBox
    Friend WithEvents CheckButton As System.Windows.Forms.Button
    Friend WithEvents RequirementsList As System.Windows.Forms.ListView
    Friend WithEvents PartColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents GameColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents PCColumn As System.Windows.Forms.ColumnHeader
End Class
