Namespace myCustomer

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class AddressBookForm
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.LabelDatabase = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'LabelDatabase
            '
            Me.LabelDatabase.Dock = System.Windows.Forms.DockStyle.Top
            Me.LabelDatabase.Location = New System.Drawing.Point(0, 0)
            Me.LabelDatabase.Name = "LabelDatabase"
            Me.LabelDatabase.Padding = New System.Windows.Forms.Padding(8)
            Me.LabelDatabase.Size = New System.Drawing.Size(640, 40)
            Me.LabelDatabase.TabIndex = 0
            '
            'AddressBookForm
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(640, 480)
            Me.Controls.Add(Me.LabelDatabase)
            Me.Icon = My.Resources.Resources.ContactManagerIcon
            Me.Name = "AddressBookForm"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents LabelDatabase As System.Windows.Forms.Label

    End Class

End Namespace
