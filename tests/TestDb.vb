' The tests share the program's one objMain and its database, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the program's data objects at a fresh, empty main database in a folder of its own, and
''' gives that folder to the licence check as the program folder.
''' </summary>
Public Module TestDb
    Public Function FreshDatabase() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "tortetix-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Module1.FilePath = dir
        objMain.ConnectionString = "Data Source=" & Path.Combine(dir, "TortetixMain.db") & ";"
        objMain.CheckDBSchema()
        Return dir
    End Function

    ''' <summary>Closes the frmMessage notices that a form shows modally while a test clicks it.</summary>
    Public Function CloseMessagesSoon() As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub() Application.OpenForms.OfType(Of frmMessage)().ToList().ForEach(Sub(f) f.Close())
        t.Start()
        Return t
    End Function
End Module
