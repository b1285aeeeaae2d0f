<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Me.grpColumns = New System.Windows.Forms.GroupBox
        Me.chkPublisher = New System.Windows.Forms.CheckBox
        Me.chkCategory = New System.Windows.Forms.CheckBox
        Me.chkBinding = New System.Windows.Forms.CheckBox
        Me.chkStatus = New System.Windows.Forms.CheckBox
        Me.chkCopies = New System.Windows.Forms.CheckBox
        Me.chkLocation = New System.Windows.Forms.CheckBox
        Me.chkCondition = New System.Windows.Forms.CheckBox
        Me.chkRating = New System.Windows.Forms.CheckBox
        Me.chkPages = New System.Windows.Forms.CheckBox
        Me.chkCost = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpColumns.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpColumns
        '
        Me.grpColumns.Controls.Add(Me.chkPublisher)
        Me.grpColumns.Controls.Add(Me.chkCategory)
        Me.grpColumns.Controls.Add(Me.chkBinding)
        Me.grpColumns.Controls.Add(Me.chkStatus)
        Me.grpColumns.Controls.Add(Me.chkCopies)
        Me.grpColumns.Controls.Add(Me.chkLocation)
        Me.grpColumns.Controls.Add(Me.chkCondition)
        Me.grpColumns.Controls.Add(Me.chkRating)
        Me.grpColumns.Controls.Add(Me.chkPages)
        Me.grpColumns.Controls.Add(Me.chkCost)
        Me.grpColumns.Location = New System.Drawing.Point(12, 12)
        Me.grpColumns.Name = "grpColumns"
        Me.grpColumns.Size = New System.Drawing.Size(220, 150)
        Me.grpColumns.TabIndex = 0
        Me.grpColumns.TabStop = False
        Me.grpColumns.Text = "Columns shown in the list"
        '
        'chkPublisher
        '
        Me.chkPublisher.AutoSize = True
        Me.chkPublisher.Location = New System.Drawing.Point(15, 22)
        Me.chkPublisher.Name = "chkPublisher"
        Me.chkPublisher.Size = New System.Drawing.Size(90, 17)
        Me.chkPublisher.TabIndex = 0
        Me.chkPublisher.Text = "Publisher"
        Me.chkPublisher.UseVisualStyleBackColor = True
        '
        'chkCategory
        '
        Me.chkCategory.AutoSize = True
        Me.chkCategory.Location = New System.Drawing.Point(15, 46)
        Me.chkCategory.Name = "chkCategory"
        Me.chkCategory.Size = New System.Drawing.Size(90, 17)
        Me.chkCategory.TabIndex = 1
        Me.chkCategory.Text = "Category"
        Me.chkCategory.UseVisualStyleBackColor = True
        '
        'chkBinding
        '
        Me.chkBinding.AutoSize = True
        Me.chkBinding.Location = New System.Drawing.Point(15, 70)
        Me.chkBinding.Name = "chkBinding"
        Me.chkBinding.Size = New System.Drawing.Size(90, 17)
        Me.chkBinding.TabIndex = 2
        Me.chkBinding.Text = "Binding"
        Me.chkBinding.UseVisualStyleBackColor = True
        '
        'chkStatus
        '
        Me.chkStatus.AutoSize = True
        Me.chkStatus.Location = New System.Drawing.Point(15, 94)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.Size = New System.Drawing.Size(90, 17)
        Me.chkStatus.TabIndex = 3
        Me.chkStatus.Text = "Status"
        Me.chkStatus.UseVisualStyleBackColor = True
        '
        'chkCopies
        '
        Me.chkCopies.AutoSize = True
        Me.chkCopies.Location = New System.Drawing.Point(15, 118)
        Me.chkCopies.Name = "chkCopies"
        Me.chkCopies.Size = New System.Drawing.Size(90, 17)
        Me.chkCopies.TabIndex = 4
        Me.chkCopies.Text = "Copies"
        Me.chkCopies.UseVisualStyleBackColor = True
        '
        'chkLocation
        '
        Me.chkLocation.AutoSize = True
        Me.chkLocation.Location = New System.Drawing.Point(120, 22)
        Me.chkLocation.Name = "chkLocation"
        Me.chkLocation.Size = New System.Drawing.Size(90, 17)
        Me.chkLocation.TabIndex = 5
        Me.chkLocation.Text = "Location"
        Me.chkLocation.UseVisualStyleBackColor = True
        '
        'chkCondition
        '
        Me.chkCondition.AutoSize = True
        Me.chkCondition.Location = New System.Drawing.Point(120, 46)
        Me.chkCondition.Name = "chkCondition"
        Me.chkCondition.Size = New System.Drawing.Size(90, 17)
        Me.chkCondition.TabIndex = 6
        Me.chkCondition.Text = "Condition"
        Me.chkCondition.UseVisualStyleBackColor = True
        '
        'chkRating
        '
        Me.chkRating.AutoSize = True
        Me.chkRating.Location = New System.Drawing.Point(120, 70)
        Me.chkRating.Name = "chkRating"
        Me.chkRating.Size = New System.Drawing.Size(90, 17)
        Me.chkRating.TabIndex = 7
        Me.chkRating.Text = "Rating"
        Me.chkRating.UseVisualStyleBackColor = True
        '
        'chkPages
        '
        Me.chkPages.AutoSize = True
        Me.chkPages.Location = New System.Drawing.Point(120, 94)
        Me.chkPages.Name = "chkPages"
        Me.chkPages.Size = New System.Drawing.Size(90, 17)
        Me.chkPages.TabIndex = 8
        Me.chkPages.Text = "Pages"
        Me.chkPages.UseVisualStyleBackColor = True
        '
        'chkCost
        '
        Me.chkCost.AutoSize = True
        Me.chkCost.Location = New System.Drawing.Point(120, 118)
        Me.chkCost.Name = "chkCost"
        Me.chkCost.Size = New System.Drawing.Size(90, 17)
        Me.chkCost.TabIndex = 9
        Me.chkCost.Text = "Cost"
        Me.chkCost.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(76, 172)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(157, 172)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(244, 209)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpColumns)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.grpColumns.ResumeLayout(False)
        Me.grpColumns.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpColumns As System.Windows.Forms.GroupBox
    Friend WithEvents chkPublisher As System.Windows.Forms.CheckBox
    Friend WithEvents chkCategory As System.Windows.Forms.CheckBox
    Friend WithEvents chkBinding As System.Windows.Forms.CheckBox
    Friend WithEvents chkStatus As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopies As System.Windows.Forms.CheckBox
    Friend WithEvents chkLocation As System.Windows.Forms.CheckBox
    Friend WithEvents chkCondition As System.Windows.Forms.CheckBox
    Friend WithEvents chkRating As System.Windows.Forms.CheckBox
    Friend WithEvents chkPages As System.Windows.Forms.CheckBox
    Friend WithEvents chkCost As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
