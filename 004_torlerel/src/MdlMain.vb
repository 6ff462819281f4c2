Option Explicit On

#Region " Modul MdlMain "

Module MdlMain

    Public ObjApp As CApp

    Public fMain As FrmMain

    ''' <summary>
    ''' Windows Forms and the help viewer need a single-threaded apartment on the startup thread.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()
        Application.EnableVisualStyles()
        Dim lObjRet As New CRet

        ' The handler is registered before any form is built, so failures in form constructors
        ' reach it too.
        AddHandler System.AppDomain.CurrentDomain.UnhandledException, AddressOf UnhandledExceptionEventRaised
        fMain = New FrmMain
        'Globalny obiekt aplikacji
        ObjApp = New CApp
        'Tu zapamiêtywany jest obiekt powstaj¹cy z g³ównego okna systemu
        ObjApp.FrmMdi = fMain

        'Wyciêcie splash'a
        Dim lObjSplash As FrmSplash
        lObjSplash = New FrmSplash
        lObjSplash.Show()
        ' Refresh paints the splash at once, because the thread then sleeps with no message loop
        ' running.
        lObjSplash.Refresh()
        ' Under Mono the window is mapped and painted only once its messages are handled.
        Application.DoEvents()

        System.Threading.Thread.Sleep(2500)

        lObjSplash.Close()
        lObjSplash = Nothing

        If lObjRet.BResult Then
            'Nast¹pi wyœwietlenie g³ównego okna programu 
            Application.Run(fMain)
            'Zapamiêtanie ostatniej konfiguracji u¿ytkownika
            Try
                ' The user configuration is saved only while its database is connected. Any error
                ' here is swallowed so shutdown still finishes.
                If Not IsNothing(ObjApp.CurrentUser.Config.Db) Then
                    If ObjApp.CurrentUser.Config.Db.Connected Then
                        ObjApp.CurrentUser.Config.Save()
                    End If
                End If
            Catch ex As Exception

            End Try
        End If

        ObjApp = Nothing
    End Sub

    Public Sub ShowHelp(ByVal lStrFormName As String, ByVal lStrArticleItemName As String)
        Try
            ' The help topic is chosen by the form name alone, as "<form>.html" inside
            ' torlerel.chm next to the executable.
            System.Windows.Forms.Help.ShowHelp(ObjApp.FrmMdi, Application.StartupPath & "\torlerel.chm", HelpNavigator.Topic, lStrFormName & ".html")
        Catch ex As Exception

        End Try
    End Sub

    Public Sub UnhandledExceptionEventRaised(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        ' Only terminating exceptions are shown to the user.
        If e.IsTerminating Then
            Dim ex As Object

            ex = e.ExceptionObject
            MsgBox(ex.ToString())
        End If
    End Sub

End Module

#End Region
