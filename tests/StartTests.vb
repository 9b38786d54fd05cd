Imports System.IO

''' <summary>The main window opens with its settings, building them on a first run.</summary>
Public Class StartTests

    <Fact>
    Public Sub FirstRunBuildsTheSettingsAndLaterRunsLoadThem()
        Ui.Run(Sub()
                   ' Deleting the whole APP_NAME key forces the first-run path, which shows the
                   ' two registry boxes, creates DATA_SAVE_FOLDER and leaves the language menu
                   ' disabled.
                   If GetSetting(APP_NAME, "SYSTEM", "Version") <> "" Then DeleteSetting(APP_NAME)
                   Using main As New FrmMain
                       main.Show()
                       Assert.Equal({My.Resources.MSG_REGISTRY_NEWMAKE_TITLE, My.Resources.MSG_REGISTRY_NEWMAKE_FINISH_TITLE}, Titles.ToArray())
                       Assert.Equal(My.Application.Info.ProductName, main.Text)
                       Assert.True(Directory.Exists(DATA_SAVE_FOLDER))
                       Assert.False(main.MnuLanguage.Enabled)
                   End Using
               End Sub)

        Ui.Run(Sub()
                   ' The value is saved before the window opens, so a 7 in the box shows that
                   ' stored settings are loaded, with no box shown.
                   SaveSetting(APP_NAME, "SYSTEM", "JudgeTime", "7")
                   Using main As New FrmMain
                       main.Show()
                       Assert.Empty(Titles.ToArray())
                       Assert.Equal(7D, main.UdJudgeTime.Value)
                   End Using
               End Sub)
    End Sub

End Class
