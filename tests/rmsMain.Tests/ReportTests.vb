Imports Xunit
Public Class ReportTests
    <Fact> Public Sub Probe()
        Dim s As New List(Of String)
        s.Add("CFG " & AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)
        s.Add("BASE " & AppDomain.CurrentDomain.BaseDirectory)
        Dim dlg As New SaveFileDialog
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   s.Add("FORM " & f.GetType().FullName & " modal=" & f.Modal)
                                   Dim walk As Action(Of Control) = Nothing
                                   walk = Sub(c As Control)
                                              s.Add("  " & c.GetType().Name & " " & c.Name & " [" & c.Text & "]")
                                              For Each ch As Control In c.Controls : walk(ch) : Next
                                          End Sub
                                   For Each ch As Control In f.Controls : walk(ch) : Next
                                   f.DialogResult = DialogResult.Cancel
                               Next
                           End Sub
        t.Start()
        dlg.ShowDialog()
        IO.File.WriteAllLines("/tmp/probe/out.txt", s)
    End Sub
End Class
