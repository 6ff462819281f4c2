Imports Xunit

' The schema scripts that Administracja > Ewidencje (CEwidencja → CDatabaseTools.CreateNewSqlDatabase) and the
' first start (CDatabaseTools.CreateConfigDatabase) run on a new database. CDatabaseTools reads them with its
' private LoadScriptFromXmlFile before it executes each Command; nothing reachable reads them without SQL
' Server, so the loader is called by reflection.
Public Class SchemaScriptTests

    <Theory>
    <InlineData("SqlScript.xml", "tbGlobalConfig")>
    <InlineData("PVKsiegiCfg_SqlScript.xml", "tbEwidencje")>
    Public Sub ScriptLoadsAsCreateCommands(lStrFile As String, lStrTable As String)
        Dim lLoader As Reflection.MethodInfo = GetType(CDatabaseTools).GetMethod("LoadScriptFromXmlFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim lPath As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, lStrFile)

        Dim lObjDT As DataTable = CType(lLoader.Invoke(New CDatabaseTools, {lPath}), DataTable)

        Assert.True(lObjDT.Columns.Contains("Command"))
        Assert.NotEmpty(lObjDT.Rows)
        Dim lCommands As List(Of String) = lObjDT.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Command"))).ToList()
        Assert.All(lCommands, Sub(c) Assert.StartsWith("CREATE ", c.TrimStart()))
        Assert.Contains(lCommands, Function(c) c.Contains("CREATE TABLE [" & lStrTable & "]"))
    End Sub

End Class
