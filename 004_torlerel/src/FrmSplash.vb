''' <summary>
''' Splash form that, on load, stretches a bitmap fetched through ObjApp.LoadResource across its
''' background and fills its labels with three fixed module captions and the application's product
''' version.
''' </summary>
Public NotInheritable Class FrmSplash
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FrmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackgroundImage = CType(ObjApp.LoadResource("bitmaps", "splash"), Bitmap)
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Me.LblModule01.Text = "Księgowość"
        Me.LblModule02.Text = "Czynsze i eksploatacja"
        Me.LblModule03.Text = "Rozliczenia"
        Me.LblVersion.Text = Application.ProductVersion
    End Sub

End Class
