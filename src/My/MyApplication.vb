Namespace My

    ' My.Application：Main をメインフォームとして起動し、終了時に My.Settings を保存する
    Partial Friend Class MyApplication
        Public Sub New()
            ' Windows mode makes My.User report the Windows account running the program.
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.SaveMySettingsOnExit = True
            ' The program ends when the main form closes, even if other forms are still open.
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PD_LevelList.Main
        End Sub
    End Class

End Namespace
