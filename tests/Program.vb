Imports System.IO
Imports TelsaZo

''' <summary>Starts TelsaZo as its own start does (MDIMain), on a fresh database of its own.</summary>
Public Class Program
    Implements IDisposable

    Public ReadOnly Main As MDIMain

    ''' <param name="WizardDone">False leaves the first-run wizard to come up, as on a new machine.</param>
    Public Sub New(Optional ByVal WizardDone As Boolean = True)
        DBConn.DatabaseFile = Path.Combine(Path.GetTempPath(), "telsazo-tests", Guid.NewGuid().ToString("N") & ".sdf")
        Directory.CreateDirectory(Path.GetDirectoryName(DBConn.DatabaseFile))
        DBConn.EnsureDatabase()
        If WizardDone Then Execute("Update Options Set Value='1' Where Name='WizardCompleted'")
        ' The program's own main window, MDIMain's default instance, as PurchaseOrder reaches it.
        Main = TelsaZo.My.MyProject.Forms.MDIMain
        If WizardDone Then Main.Show()
    End Sub

    ''' <summary>Opens a screen from MDIMain's menu and returns it (the MDI child it opened).</summary>
    Public Function Open(Of T As Form)(ByVal Item As ToolStripMenuItem) As T
        Item.PerformClick()
        Application.DoEvents()
        Return Main.MdiChildren.OfType(Of T)().Last()
    End Function

    Public Shared Function Query(ByVal Sql As String) As DataTable
        Dim DB As New DBConn
        Try
            DB.Open()
            Return DB.ExecuteDataTable(Sql)
        Finally
            DB.Close()
        End Try
    End Function

    Public Shared Function Scalar(ByVal Sql As String) As Object
        Dim DB As New DBConn
        Try
            DB.Open()
            Return DB.ExecuteScalar(Sql)
        Finally
            DB.Close()
        End Try
    End Function

    Public Shared Sub Execute(ByVal Sql As String)
        Dim DB As New DBConn
        Try
            DB.Open()
            DB.ExecuteNonQuery(Sql)
        Finally
            DB.Close()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
    End Sub

End Class
