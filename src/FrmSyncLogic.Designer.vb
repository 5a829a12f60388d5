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
        Me.BtnDate = New System.Windows.Forms.Button()
        Me.LblDate = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BtnDate
        '
        Me.BtnDate.Location = New System.Drawing.Point(12, 256)
        Me.BtnDate.Name = "BtnDate"
        Me.BtnDate.Size = New System.Drawing.Size(100, 28)
        Me.BtnDate.TabIndex = 3
        Me.BtnDate.Text = "Date..."
        Me.BtnDate.UseVisualStyleBackColor = True
        '
        'LblDate
        '
        Me.LblDate.Location = New System.Drawing.Point(118, 263)
        Me.LblDate.Name = "LblDate"
        Me.LblDate.TabIndex = 4
        '
        'FrmSyncLogic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 344)
        Me.Controls.Add(Me.LblDate)
        Me.Controls.Add(Me.BtnDate)
        Me.Name = "FrmSyncLogic"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SyncLogic"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnDate As System.Windows.Forms.Button
    Public WithEvents LblDate As System.Windows.Forms.Label
End Class
