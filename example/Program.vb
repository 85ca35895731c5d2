''' <summary>
''' Plays the host of the search form: opens frmSearch on the folder given first on the command
''' line (ending in a separator; its B_db holds B6ProDB.mdb), in HP mode when "HP" follows, and
''' prints what the host reads back once the form closes.
''' </summary>
Module Program

    <STAThread()>
    Sub Main(ByVal args() As String)
        Using f As New frmSearch
            f.gPath = args(0)
            If args.Contains("HP") Then f.SearchMode = frmSearch.SearchModes.HP
            f.LoadSyubetu = 0
            f.ShowDialog()
            Console.WriteLine("LoadSyubetu: " & f.LoadSyubetu)
            Console.WriteLine("LastSQL: " & f.LastSQL)
        End Using
    End Sub

End Module
