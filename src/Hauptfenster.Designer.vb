<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Hauptfenster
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
        Me.Tisch1 = New SetzCalculator.Tisch()
        Me.Setztabelle1 = New SetzCalculator.Setztabelle()
        Me.TischLeeren = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Tisch1
        '
        Me.Tisch1.Location = New System.Drawing.Point(12, 12)
        Me.Tisch1.Name = "Tisch1"
        Me.Tisch1.Size = New System.Drawing.Size(565, 218)
        Me.Tisch1.TabIndex = 0
        '
        'Setztabelle1
        '
        Me.Setztabelle1.BackColor = System.Drawing.Color.Gainsboro
        Me.Setztabelle1.Location = New System.Drawing.Point(583, 12)
        Me.Setztabelle1.Name = "Setztabelle1"
        Me.Setztabelle1.Size = New System.Drawing.Size(192, 291)
        Me.Setztabelle1.TabIndex = 1
        '
        'TischLeeren
        '
        Me.TischLeeren.Location = New System.Drawing.Point(12, 236)
        Me.TischLeeren.Name = "TischLeeren"
        Me.TischLeeren.Size = New System.Drawing.Size(100, 23)
        Me.TischLeeren.TabIndex = 2
        Me.TischLeeren.Text = "Tisch leeren"
        Me.TischLeeren.UseVisualStyleBackColor = True
        '
        'Hauptfenster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 315)
        Me.Controls.Add(Me.TischLeeren)
        Me.Controls.Add(Me.Setztabelle1)
        Me.Controls.Add(Me.Tisch1)
        Me.Name = "Hauptfenster"
        Me.Text = "SetzCalculator"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tisch1 As SetzCalculator.Tisch
    Friend WithEvents Setztabelle1 As SetzCalculator.Setztabelle
    Friend WithEvents TischLeeren As System.Windows.Forms.Button

End Class
