''' <summary>
''' Test helpers: a clean registry with the defaults loaded, as the launcher has them at its start.
''' </summary>
Public Module Launcher

    Public Sub FreshSettings()
        Config.Scala = 1
        DelMyReg()
        LoadSettings("")
        LoadAllPages()
    End Sub

End Module
