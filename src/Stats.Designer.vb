<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Stats
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblBooks = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblCopies = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblPages = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblCost = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblNotRead = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblReadAgain = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblFinished = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Books:"
        '
        'lblBooks
        '
        Me.lblBooks.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblBooks.Location = New System.Drawing.Point(100, 15)
        Me.lblBooks.Name = "lblBooks"
        Me.lblBooks.Size = New System.Drawing.Size(80, 13)
        Me.lblBooks.TabIndex = 1
        Me.lblBooks.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Copies:"
        '
        'lblCopies
        '
        Me.lblCopies.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCopies.Location = New System.Drawing.Point(100, 37)
        Me.lblCopies.Name = "lblCopies"
        Me.lblCopies.Size = New System.Drawing.Size(80, 13)
        Me.lblCopies.TabIndex = 3
        Me.lblCopies.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Pages:"
        '
        'lblPages
        '
        Me.lblPages.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblPages.Location = New System.Drawing.Point(100, 59)
        Me.lblPages.Name = "lblPages"
        Me.lblPages.Size = New System.Drawing.Size(80, 13)
        Me.lblPages.TabIndex = 5
        Me.lblPages.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Cost:"
        '
        'lblCost
        '
        Me.lblCost.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblCost.Location = New System.Drawing.Point(100, 81)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(80, 13)
        Me.lblCost.TabIndex = 7
        Me.lblCost.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Not Read:"
        '
        'lblNotRead
        '
        Me.lblNotRead.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblNotRead.Location = New System.Drawing.Point(100, 103)
        Me.lblNotRead.Name = "lblNotRead"
        Me.lblNotRead.Size = New System.Drawing.Size(80, 13)
        Me.lblNotRead.TabIndex = 9
        Me.lblNotRead.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Read Again:"
        '
        'lblReadAgain
        '
        Me.lblReadAgain.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblReadAgain.Location = New System.Drawing.Point(100, 125)
        Me.lblReadAgain.Name = "lblReadAgain"
        Me.lblReadAgain.Size = New System.Drawing.Size(80, 13)
        Me.lblReadAgain.TabIndex = 11
        Me.lblReadAgain.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 147)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Finished:"
        '
        'lblFinished
        '
        Me.lblFinished.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblFinished.Location = New System.Drawing.Point(100, 147)
        Me.lblFinished.Name = "lblFinished"
        Me.lblFinished.Size = New System.Drawing.Size(80, 13)
        Me.lblFinished.TabIndex = 13
        Me.lblFinished.Text = "0"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(70, 172)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(60, 25)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Stats
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(200, 210)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblBooks)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCopies)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblPages)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblCost)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblNotRead)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblReadAgain)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblFinished)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Stats"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Statistics"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBooks As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCopies As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPages As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblNotRead As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblReadAgain As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblFinished As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
