Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' The program's start as MdlMain.Main joins it: the main window and the application object,
''' the splash, the main window's menus and the first command, Program > Otwórz ewidencję.
''' </summary>
<Collection("App")>
Public Class StartTests
    Implements IDisposable

    Public Sub New()
        MdlMain.fMain = New FrmMain
        MdlMain.ObjApp = New CApp
        MdlMain.ObjApp.FrmMdi = MdlMain.fMain
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MdlMain.fMain.Dispose()
        MdlMain.ObjApp = Nothing
    End Sub

    ''' <summary>Leaf items of the main menu, as the user reaches them after FrmMain_Load.</summary>
    Private Function MenuCommands(ByVal lObjMenu As Menu) As IEnumerable(Of MenuItem)
        Return lObjMenu.MenuItems.Cast(Of MenuItem).SelectMany(Function(m) If(m.MenuItems.Count = 0, {m}, MenuCommands(m)))
    End Function

    <Fact>
    Public Sub StartShowsSplashWithVersionThenMainWindowWithProgramAndPomoc()
        Using lObjSplash As New FrmSplash
            lObjSplash.Show()
            Assert.NotNull(lObjSplash.BackgroundImage)
            ' The database upgrade chain compares ProductVersion part by part with numbers.
            Assert.Equal(GetType(FrmMain).Assembly.GetName().Version.ToString(), lObjSplash.LblVersion.Text)
        End Using
        MdlMain.fMain.Show()
        Assert.Equal({"Pro&gram", "&Pomoc"}, MdlMain.fMain.Menu.MenuItems.Cast(Of MenuItem).Where(Function(m) m.Visible).Select(Function(m) m.Text))
        ' Once a user is logged in PrepareMenu runs again; the items the user sees follow it.
        MdlMain.ObjApp.CurrentUser.Nazwa = "Operator"
        MdlMain.fMain.PrepareMenu()
        Dim lObjProgram = MdlMain.fMain.MnuMainProgram.MenuItems
        Assert.Equal({False, True}, {lObjProgram(0).Enabled, lObjProgram(1).Enabled})
    End Sub

    <Fact>
    Public Sub MenuCommandsCarryTagsTheDispatcherHandles()
        Dim lStrSource = File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "Data", "Start", "FrmMain.MnuCtxClick.vb"))
        Dim lLstCases = Regex.Matches(lStrSource, "^\s*Case ("".*)$", RegexOptions.Multiline).Cast(Of Match) _
            .SelectMany(Function(c) Regex.Matches(c.Groups(1).Value, """([^""]*)""").Cast(Of Match).Select(Function(t) t.Groups(1).Value)).ToList()
        MdlMain.fMain.Show()
        ' IMPORTRYKI: its item is hidden whatever the roles and MnuCtx_Click has no branch for it.
        Dim lLstUnhandled = MenuCommands(MdlMain.fMain.Menu).Where(Function(m) m.Text <> "-") _
            .Select(Function(m) If(TypeOf m Is PVContextMenu.CMenuItem, CType(m, PVContextMenu.CMenuItem).Tag, m.Text)) _
            .Where(Function(t) Not lLstCases.Contains(t) AndAlso t <> "IMPORTRYKI").ToList()
        Assert.Empty(lLstUnhandled)
    End Sub

    <Fact>
    Public Sub OpenEwidencjaWithServerUnreachableEndsInConnectionSettings()
        MdlMain.fMain.Show()
        MdlMain.ObjApp.MainConfig.LogOnInfo.ComputerName = "nosuchhost.invalid"
        MenuCommands(MdlMain.fMain.Menu).First(Function(m) m.Text = "Otwórz ewidencję").PerformClick()
        Dim lObjForm = MdlMain.fMain.MdiChildren.OfType(Of frmLogOnInfo).Single()
        Assert.Equal("nosuchhost.invalid", lObjForm.txtComputerName.Text)
        Assert.Equal(MdlMain.ObjApp.MainConfig.LogOnInfo.DatabaseName, lObjForm.txtDatabaseName.Text)
        Assert.StartsWith("Serwer bazy danych prawdopodobnie", lObjForm.LblOpis.Text)
    End Sub

    <Fact>
    Public Sub EveryFormClassConstructs()
        ' Document lists take the working period of the logged-in user, which the login sets.
        MdlMain.ObjApp.CurrentUser.Config.Okres = New COkres
        Dim lLstFailed As New List(Of String)
        For Each lType In GetType(FrmMain).Assembly.GetTypes()
            If Not GetType(Form).IsAssignableFrom(lType) OrElse lType.IsAbstract OrElse lType.ContainsGenericParameters Then Continue For
            Dim lCtor = lType.GetConstructor(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, Type.EmptyTypes, Nothing)
            If lCtor Is Nothing OrElse Not (lCtor.IsPublic OrElse lCtor.IsAssembly) Then Continue For
            Try
                CType(lCtor.Invoke(Nothing), Form).Dispose()
            Catch ex As TargetInvocationException
                lLstFailed.Add(lType.Name & ": " & ex.InnerException.ToString())
            End Try
        Next
        Assert.True(lLstFailed.Count = 0, String.Join(vbLf & vbLf, lLstFailed))
    End Sub

End Class
