<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrn_POSQueue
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
        Me.lstQueue = New System.Windows.Forms.ListBox
        Me.btnRestoreQueue = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnAddQueue = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstQueue
        '
        Me.lstQueue.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstQueue.FormattingEnabled = True
        Me.lstQueue.ItemHeight = 31
        Me.lstQueue.Location = New System.Drawing.Point(2, 6)
        Me.lstQueue.Name = "lstQueue"
        Me.lstQueue.Size = New System.Drawing.Size(458, 345)
        Me.lstQueue.TabIndex = 0
        '
        'btnRestoreQueue
        '
        Me.btnRestoreQueue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRestoreQueue.Location = New System.Drawing.Point(248, 358)
        Me.btnRestoreQueue.Name = "btnRestoreQueue"
        Me.btnRestoreQueue.Size = New System.Drawing.Size(103, 51)
        Me.btnRestoreQueue.TabIndex = 2
        Me.btnRestoreQueue.Text = "&Restore Queue"
        Me.btnRestoreQueue.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRestoreQueue.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = My.Resources.Resources.undo_32
        Me.btnCancel.Location = New System.Drawing.Point(357, 358)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(103, 51)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnAddQueue
        '
        Me.btnAddQueue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddQueue.Location = New System.Drawing.Point(139, 357)
        Me.btnAddQueue.Name = "btnAddQueue"
        Me.btnAddQueue.Size = New System.Drawing.Size(103, 51)
        Me.btnAddQueue.TabIndex = 1
        Me.btnAddQueue.Text = "&Add Queue"
        Me.btnAddQueue.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddQueue.UseVisualStyleBackColor = True
        '
        'frmTrn_POSQueue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(462, 415)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnAddQueue)
        Me.Controls.Add(Me.btnRestoreQueue)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lstQueue)
        Me.Name = "frmTrn_POSQueue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Queue Transaction"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstQueue As System.Windows.Forms.ListBox
    Friend WithEvents btnRestoreQueue As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddQueue As System.Windows.Forms.Button
End Class
