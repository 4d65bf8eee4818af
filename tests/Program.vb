''' <summary>
''' The program as a later start has it: a fresh set of settings with the notice already agreed
''' to, and a new main window shown, its load run.
''' </summary>
Public Module Program
    Public ReadOnly Folder As String = Application.StartupPath

    Public Function Start(ParamArray answers() As Object) As RDA.main_frm
        RDA.My.MyProject.Forms.main_frm.Dispose()
        RDA.My.Settings.Reset()
        RDA.My.Settings.Saw = "yes"
        RDA.My.Settings.Setting_First_run = "yes"
        Dim main As RDA.main_frm = RDA.My.MyProject.Forms.main_frm
        Using dialogs As New Dialogs(answers)
            main.Show()
        End Using
        Return main
    End Function
End Module
