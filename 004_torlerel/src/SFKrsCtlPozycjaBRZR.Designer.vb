<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SFKrsCtlPozycjaBRZR
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.TxtKwotaRB = New System.Windows.Forms.TextBox()
        Me.TxtKwotaRP = New System.Windows.Forms.TextBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TxtKwotaRB
        '
        Me.TxtKwotaRB.Location = New System.Drawing.Point(518, 0)
        Me.TxtKwotaRB.MaxLength = 18
        Me.TxtKwotaRB.Name = "TxtKwotaRB"
        Me.TxtKwotaRB.Size = New System.Drawing.Size(259, 22)
        Me.TxtKwotaRB.TabIndex = 5
        Me.TxtKwotaRB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtKwotaRP
        '
        Me.TxtKwotaRP.Location = New System.Drawing.Point(259, 0)
        Me.TxtKwotaRP.MaxLength = 18
        Me.TxtKwotaRP.Name = "TxtKwotaRP"
        Me.TxtKwotaRP.Size = New System.Drawing.Size(259, 22)
        Me.TxtKwotaRP.TabIndex = 4
        Me.TxtKwotaRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(0, 0)
        Me.TxtNazwa.MaxLength = 250
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(259, 22)
        Me.TxtNazwa.TabIndex = 3
        '
        'SFKrsCtlPozycjaBRZR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CausesValidation = False
        Me.Controls.Add(Me.TxtKwotaRB)
        Me.Controls.Add(Me.TxtKwotaRP)
        Me.Controls.Add(Me.TxtNazwa)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SFKrsCtlPozycjaBRZR"
        Me.Size = New System.Drawing.Size(781, 32)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtKwotaRB As TextBox
    Friend WithEvents TxtKwotaRP As TextBox
    Friend WithEvents TxtNazwa As TextBox
End Class
