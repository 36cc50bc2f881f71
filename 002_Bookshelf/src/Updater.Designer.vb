<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Updater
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
        Me.DLprogress = New System.Windows.Forms.ProgressBar()
        Me.DLstatus = New System.Windows.Forms.Label()
        Me.DLpercentage = New System.Windows.Forms.Label()
        Me.DLsize = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'DLprogress
        '
        Me.DLprogress.Location = New System.Drawing.Point(12, 39)
        Me.DLprogress.Name = "DLprogress"
        Me.DLprogress.Size = New System.Drawing.Size(252, 32)
        Me.DLprogress.TabIndex = 0
        '
        'DLstatus
        '
        Me.DLstatus.AutoSize = True
        Me.DLstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.DLstatus.Location = New System.Drawing.Point(12, 9)
        Me.DLstatus.Name = "DLstatus"
        Me.DLstatus.Size = New System.Drawing.Size(142, 18)
        Me.DLstatus.TabIndex = 1
        Me.DLstatus.Text = "Updating database..."
        '
        'DLpercentage
        '
        Me.DLpercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.DLpercentage.Location = New System.Drawing.Point(12, 83)
        Me.DLpercentage.Name = "DLpercentage"
        Me.DLpercentage.Size = New System.Drawing.Size(65, 23)
        Me.DLpercentage.TabIndex = 2
        Me.DLpercentage.Text = "0%"
        Me.DLpercentage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DLsize
        '
        Me.DLsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.DLsize.Location = New System.Drawing.Point(83, 83)
        Me.DLsize.Name = "DLsize"
        Me.DLsize.Size = New System.Drawing.Size(181, 18)
        Me.DLsize.TabIndex = 3
        Me.DLsize.Text = "0 MB / 0 MB"
        Me.DLsize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Updater
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(276, 117)
        Me.Controls.Add(Me.DLsize)
        Me.Controls.Add(Me.DLpercentage)
        Me.Controls.Add(Me.DLstatus)
        Me.Controls.Add(Me.DLprogress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Updater"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Database Updater"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DLprogress As System.Windows.Forms.ProgressBar
    Friend WithEvents DLstatus As System.Windows.Forms.Label
    Friend WithEvents DLpercentage As System.Windows.Forms.Label
    Friend WithEvents DLsize As System.Windows.Forms.Label
End Class
