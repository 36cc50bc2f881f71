Imports System
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BookDetails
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
    Private components As IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BookTitle = New System.Windows.Forms.Label()
        Me.BookAuthor = New System.Windows.Forms.Label()
        Me.BookYear = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChaptersList = New System.Windows.Forms.ListBox()
        Me.BookCover = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.BookCover, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 163)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Title:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 204)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Author:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 243)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Year:"
        '
        'BookTitle
        '
        Me.BookTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BookTitle.Location = New System.Drawing.Point(72, 163)
        Me.BookTitle.Name = "BookTitle"
        Me.BookTitle.Size = New System.Drawing.Size(196, 33)
        Me.BookTitle.TabIndex = 4
        Me.BookTitle.Text = "N/A"
        '
        'BookAuthor
        '
        Me.BookAuthor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BookAuthor.Location = New System.Drawing.Point(72, 204)
        Me.BookAuthor.Name = "BookAuthor"
        Me.BookAuthor.Size = New System.Drawing.Size(196, 33)
        Me.BookAuthor.TabIndex = 5
        Me.BookAuthor.Text = "N/A"
        '
        'BookYear
        '
        Me.BookYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BookYear.Location = New System.Drawing.Point(72, 243)
        Me.BookYear.Name = "BookYear"
        Me.BookYear.Size = New System.Drawing.Size(196, 16)
        Me.BookYear.TabIndex = 6
        Me.BookYear.Text = "N/A"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChaptersList)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 284)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(253, 150)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Chapters"
        '
        'ChaptersList
        '
        Me.ChaptersList.FormattingEnabled = True
        Me.ChaptersList.ItemHeight = 15
        Me.ChaptersList.Location = New System.Drawing.Point(6, 19)
        Me.ChaptersList.Name = "ChaptersList"
        Me.ChaptersList.Size = New System.Drawing.Size(241, 124)
        Me.ChaptersList.TabIndex = 0
        '
        'BookCover
        '
        Me.BookCover.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BookCover.Image = Global.Bookshelf.My.Resources.Resources.no_cover
        Me.BookCover.Location = New System.Drawing.Point(87, 12)
        Me.BookCover.Name = "BookCover"
        Me.BookCover.Size = New System.Drawing.Size(100, 135)
        Me.BookCover.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BookCover.TabIndex = 0
        Me.BookCover.TabStop = False
        '
        'BookDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 447)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BookYear)
        Me.Controls.Add(Me.BookAuthor)
        Me.Controls.Add(Me.BookTitle)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BookCover)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BookDetails"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Book Information"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.BookCover, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BookCover As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BookTitle As System.Windows.Forms.Label
    Friend WithEvents BookAuthor As System.Windows.Forms.Label
    Friend WithEvents BookYear As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChaptersList As System.Windows.Forms.ListBox
End Class
