''' <summary>
''' Program entry point: on a single-threaded apartment thread, constructs DravaVan.mMain and calls
''' its StartBackup.
''' </summary>
Module StartProgramm

    <STAThread>
    Sub Main()
        Dim pr As New DravaVan.mMain
        pr.StartBackup()
    End Sub

End Module
