Partial Public NotInheritable Class frmTypyLokali
    Inherits frmBaseListV

    'Form zastępuje metodę dispose, aby wyczyścić listę składników.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy używać edytora kodu do wprowadzania zmian.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTypyLokali))
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHOpis = New System.Windows.Forms.ColumnHeader()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(649, 37)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(543, 43)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(154, 0)
        Me.lblTitle.Size = New System.Drawing.Size(483, 33)
        Me.lblTitle.Text = "Typy lokali"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHOpis})
        Me.ListV.Size = New System.Drawing.Size(543, 290)
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 200
        '
        'CHOpis
        '
        Me.CHOpis.Text = "Opis"
        Me.CHOpis.Width = 300
        '
        'frmTypyLokali
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(649, 370)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTypyLokali"
        Me.SqlCommandText = "SELECT * FROM tbTypyLokali"
        Me.Text = "Typy lokali"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
