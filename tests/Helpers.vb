Imports System.Linq
Imports System.Reflection
Imports Microsoft.Win32

' The tests share the program's module state and its database file, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts on a new database beside the program, opened as the main window opens it.
''' </summary>
Public Module TestDb
    Public ReadOnly dbFile As String = IO.Path.Combine(Application.StartupPath, "TerrOrg.mdb")

    Public Sub fresh(Optional ByVal lang As String = "English")
        If cn IsNot Nothing Then cn.Close()
        ' An error raised in an earlier test is not left for a message that shows Err.Description.
        Err.Clear()
        language = lang
        savedata = True
        OpenSortNumeric = False
        openTerrName = ""
        IO.File.Delete(dbFile)
        Registry.CurrentUser.CreateSubKey("Software\TerrOrg")
        Using f As New frmMain
            f.openDatabase()
        End Using
    End Sub

    ' Runs SQL on the database file straight through SQLite, as another program would.
    Public Sub sql(ByVal text As String)
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & dbFile)
            c.Open()
            Call New Mono.Data.Sqlite.SqliteCommand(text, c).ExecuteNonQuery()
        End Using
    End Sub

    Public Function newPublisher(ByVal first As String, ByVal last As String) As Integer
        Dim p As New clsPublisher
        p.createPublisher(first, last, "1 Main St", "Apt 2", "Town", "ST", "12345", "555", "", "", "")
        Return p.getAllPublishers().Tables("Default").Select("publisherFirstName = '" & first & "'")(0)("publisherId")
    End Function

    Public Sub newTerritory(ByVal num As String)
        Call New clsTerritory().createTerritory(num, "Name " & num, "Loc", "", "", "")
    End Sub
End Module

''' <summary>
''' Answers the modal boxes a form shows during a test, from the test's own message loop: keeps
''' each message box's text and closes it with Answer, and hands any other modal form to onDialog.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Private ReadOnly onDialog As Action(Of Form)
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 20}

    Public Sub New(Optional ByVal onDialog As Action(Of Form) = Nothing)
        Me.onDialog = onDialog
        timer.Start()
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not seen.Add(f) Then Continue For
            ' A dialog shown again, such as a default instance, counts as new.
            AddHandler f.FormClosed, Sub() seen.Remove(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
            ElseIf f.Modal AndAlso onDialog IsNot Nothing Then
                ' Later, outside this tick, so that a box the dialog shows is answered too.
                f.BeginInvoke(onDialog, f)
            End If
        Next
    End Sub

    Public ReadOnly Property Text As String
        Get
            Return String.Join(" | ", Messages)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
