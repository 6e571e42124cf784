Module Program
    ' The first argument is the ID of the template to edit; without one a new template opens.
    Sub Main(args As String())
        Dim frm As New frmNewOnlineFormTemplates
        frm.Show(If(args.Length > 0, CInt(args(0)), 0))
        Application.Run(frm)
    End Sub
End Module
