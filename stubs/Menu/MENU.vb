' Stand-in for the host's menu program: it makes the application for a company, opens its
' database and runs the module's main form (assembly BNEFSPES, form FRMEFSPES) as the host does.
Module MENU
    <STAThread>
    Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        Dim oMenu As CLE__MENU = CLE__MENU.Avvia(args)
        Dim frm As Form = oMenu.ApriProgramma("BNEFSPES", "FRMEFSPES")
        If frm IsNot Nothing Then Application.Run(frm)
    End Sub
End Module
