<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSyncLogic
    Inherits System.Windows.Forms.Form

    'Form overrides Dispose to clean up the component list.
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

    'Required by the Windows Forms Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Forms Designer
    'It can be modified using the Windows Forms Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DgvDirectories = New System.Windows.Forms.DataGridView()
        Me.ColSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDestination = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxtSource = New System.Windows.Forms.TextBox()
        Me.TxtDestination = New System.Windows.Forms.TextBox()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnDate = New System.Windows.Forms.Button()
        Me.LblDate = New System.Windows.Forms.Label()
        Me.BtnSync = New System.Windows.Forms.Button()
        Me.LblStatus = New System.Windows.Forms.Label()
        CType(Me.DgvDirectories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvDirectories
        '
        Me.DgvDirectories.AllowUserToAddRows = False
        Me.DgvDirectories.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSource, Me.ColDestination})
        Me.DgvDirectories.Location = New System.Drawing.Point(12, 12)
        Me.DgvDirectories.Name = "DgvDirectories"
        Me.DgvDirectories.Size = New System.Drawing.Size(616, 196)
        Me.DgvDirectories.TabIndex = 0
        '
        'ColSource
        '
        Me.ColSource.HeaderText = "Source"
        Me.ColSource.Name = "ColSource"
        Me.ColSource.Width = 280
        '
        'ColDestination
        '
        Me.ColDestination.HeaderText = "Destination"
        Me.ColDestination.Name = "ColDestination"
        Me.ColDestination.Width = 280
        '
        'TxtSource
        '
        Me.TxtSource.Location = New System.Drawing.Point(12, 222)
        Me.TxtSource.Name = "TxtSource"
        Me.TxtSource.Size = New System.Drawing.Size(250, 20)
        Me.TxtSource.TabIndex = 1
        '
        'TxtDestination
        '
        Me.TxtDestination.Location = New System.Drawing.Point(268, 222)
        Me.TxtDestination.Name = "TxtDestination"
        Me.TxtDestination.Size = New System.Drawing.Size(250, 20)
        Me.TxtDestination.TabIndex = 2
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(528, 218)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(100, 28)
        Me.BtnAdd.TabIndex = 3
        Me.BtnAdd.Text = "Add"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnDate
        '
        Me.BtnDate.Location = New System.Drawing.Point(12, 256)
        Me.BtnDate.Name = "BtnDate"
        Me.BtnDate.Size = New System.Drawing.Size(100, 28)
        Me.BtnDate.TabIndex = 4
        Me.BtnDate.Text = "Date..."
        Me.BtnDate.UseVisualStyleBackColor = True
        '
        'LblDate
        '
        Me.LblDate.Location = New System.Drawing.Point(118, 263)
        Me.LblDate.Name = "LblDate"
        Me.LblDate.TabIndex = 5
        '
        'BtnSync
        '
        Me.BtnSync.Location = New System.Drawing.Point(528, 256)
        Me.BtnSync.Name = "BtnSync"
        Me.BtnSync.Size = New System.Drawing.Size(100, 28)
        Me.BtnSync.TabIndex = 6
        Me.BtnSync.Text = "Synchronize"
        Me.BtnSync.UseVisualStyleBackColor = True
        '
        'LblStatus
        '
        Me.LblStatus.Location = New System.Drawing.Point(12, 296)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(616, 40)
        Me.LblStatus.TabIndex = 7
        '
        'FrmSyncLogic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 344)
        Me.Controls.Add(Me.LblStatus)
        Me.Controls.Add(Me.BtnSync)
        Me.Controls.Add(Me.LblDate)
        Me.Controls.Add(Me.BtnDate)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.TxtDestination)
        Me.Controls.Add(Me.TxtSource)
        Me.Controls.Add(Me.DgvDirectories)
        Me.Name = "FrmSyncLogic"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SyncLogic"
        CType(Me.DgvDirectories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DgvDirectories As System.Windows.Forms.DataGridView
    Friend WithEvents ColSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDestination As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TxtSource As System.Windows.Forms.TextBox
    Friend WithEvents TxtDestination As System.Windows.Forms.TextBox
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnDate As System.Windows.Forms.Button
    Public WithEvents LblDate As System.Windows.Forms.Label
    Friend WithEvents BtnSync As System.Windows.Forms.Button
    Friend WithEvents LblStatus As System.Windows.Forms.Label
End Class
