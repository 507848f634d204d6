Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' The program as a test drives it: its main window, the program's default frmMDI, started on a
''' fresh data folder that holds pp.mdb, as "PersonalPredictions.exe &lt;folder&gt; pp.mdb" starts it.
''' Each run has a thread of its own, so the default frmMDI is new.
''' </summary>
Friend Class ProgramRun
    Friend ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "pp-" & Guid.NewGuid().ToString("N"))
    Friend Main As frmMDI

    Private Shared template As String

    Friend Shared Sub Start(ByVal body As Action(Of ProgramRun), Optional ByVal openDefaultFile As Boolean = True)
        Dim failure As Exception = Nothing
        Dim worker As New Thread(Sub()
                                     Dim run As New ProgramRun()
                                     Try
                                         run.Open(openDefaultFile)
                                         body(run)
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         run.Close()
                                     End Try
                                 End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        worker.Join()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub Open(ByVal openDefaultFile As Boolean)
        Directory.CreateDirectory(Folder)
        If openDefaultFile Then File.Copy(BlankFile(), Path.Combine(Folder, "pp.mdb"))
        Main = Global.PersonalPredictions.My.MyProject.Forms.frmMDI
        ' frmMDI_Load reads the test host's command line and opens nothing; then the start
        ' arguments are the ones a user gives, and the default file opens as Load opens it.
        Main.Show()
        GetType(frmMDI).GetField("args", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Main, New String() {"PersonalPredictions.exe", Folder, "pp.mdb"})
        If openDefaultFile Then CallMain("OpenExistingPPForm", Folder, "pp.mdb", True)
        Application.DoEvents()
    End Sub

    Private Sub Close()
        If Main IsNot Nothing Then Main.Dispose()
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub

    Friend Sub CallMain(ByVal name As String, ByVal ParamArray arguments() As Object)
        GetType(frmMDI).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, arguments)
    End Sub

    ''' <summary>The open editor of a file.</summary>
    Friend Function Editor(Optional ByVal fileName As String = "pp.mdb") As frmPP
        Return Main.MdiChildren.OfType(Of frmPP)().First(Function(f) String.Equals(f.CurrDBFileName, fileName, StringComparison.OrdinalIgnoreCase))
    End Function

    Friend Function Buttons() As String()
        Return Main.tsPPForms.Items.Cast(Of ToolStripItem)().Select(Function(b) b.Text).ToArray()
    End Function

    Friend Shared Function Texts(ByVal combo As ComboBox) As String()
        Return combo.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
    End Function

    Friend Function Query(ByVal sql As String, Optional ByVal fileName As String = "pp.mdb") As DataTable
        Return New DataTierAccess(Folder, fileName).GetDataTable(sql)
    End Function

    Friend Function Count(ByVal where As String, Optional ByVal fileName As String = "pp.mdb") As Integer
        Return CInt(Query("SELECT count(*) FROM AllinOne WHERE " & where, fileName).Rows(0)(0))
    End Function

    ''' <summary>
    ''' A database made once through File &gt; New, with AllinOne and the blank records; each run
    ''' starts on a copy of it.
    ''' </summary>
    Private Shared Function BlankFile() As String
        If template Is Nothing Then
            Start(Sub(run)
                      Using New Dialogs("template|OK", "OK", "OK")
                          run.Main.mnuFileNew.PerformClick()
                      End Using
                      template = Path.Combine(Path.GetTempPath(), "pp-template-" & Guid.NewGuid().ToString("N") & ".mdb")
                      File.Copy(Path.Combine(run.Folder, "template.mdb"), template)
                  End Sub, False)
        End If
        Return template
    End Function
End Class
