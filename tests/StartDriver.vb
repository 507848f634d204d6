''' <summary>
''' Started as "PersonalPredictions.Tests.exe &lt;folder&gt; &lt;file.mdb&gt; [mode*extra]", it runs the
''' program's own start with that command line, prints what the main window shows once it is idle,
''' and ends.
''' </summary>
Module StartDriver

    Sub Main(ByVal args As String())
        AddHandler Application.Idle, AddressOf Report
        GetType(frmMDI).Assembly.EntryPoint.Invoke(Nothing, New Object() {args})
    End Sub

    Private Sub Report(ByVal sender As Object, ByVal e As EventArgs)
        Dim main As frmMDI = Global.PersonalPredictions.My.MyProject.Forms.frmMDI
        For Each button As ToolStripItem In main.tsPPForms.Items
            Console.WriteLine("button " & button.Text)
        Next
        For Each editor As frmPP In main.MdiChildren
            Dim table As RadioButton = editor.pnlTables.Controls.OfType(Of RadioButton)().First(Function(o) o.BackColor = editor.pnlTableControls.BackColor)
            Dim selectors = From c In editor.pnlTableControls.Controls.OfType(Of ComboBox)() Where c.Visible Order By c.Left Select c.Text
            Console.WriteLine("editor " & editor.CurrDBFileName & " table=" & table.Text & " selectors=" & String.Join(",", selectors) & " size=" & editor.Width & "x" & editor.Height)
        Next
        Environment.Exit(0)
    End Sub

End Module
