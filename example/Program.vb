' Does the host program's part: builds a profile, hands it to the dialog, shows it and prints
' what the dialog left in the profile.
Module Program
    Private Function Field(defValue As String, Optional unit As String = "") As AlgorithmicOrderProperty
        Return New AlgorithmicOrderProperty With {.DefValue = defValue, .Unit = unit}
    End Function

    Sub Main()
        ' The dialog reads and writes fields by position, so the order here must match both the
        ' names array and the indexes used by the tests.
        Dim profile As New AlgorithmicOrderProperties(
            Field("ESZ6"), Field("3"), Field("Buy;Sell", "Buy"), Field("Limit;Stop;Market", "Limit"),
            Field("5"), Field("True"), Field("4125.25"), Field("False"),
            Field("False"), Field("True"), Field("False")) With {.Instance = 2}
        Dim names() As String = {"symbol", "quantity", "side", "type", "limit price", "limit in ticks",
            "stop price", "stop in ticks", "go to market on reject", "respect partial fills", "process overfills"}

        Dim dialog As New dlgProfileManager()
        dialog.AOShortName = "OPO"
        ' By the tests, assigning Nothing here logs "There are no properties." and disposes the
        ' dialog.
        dialog.CustomProperties = profile
        Dim result As DialogResult = dialog.ShowDialog()

        ' By the tests, OK with edits gives Yes and HasChanges True, OK with no edits gives
        ' Ignore, and Cancel gives No and writes nothing back.
        Console.WriteLine("DialogResult: {0}, HasChanges: {1}, Instance: {2}", result, dialog.HasChanges, profile.Instance)
        For i As Integer = 0 To names.Length - 1
            Console.WriteLine("{0}: DefValue {1}, Unit {2}", names(i), profile.AlgoOrderProperty(i).DefValue, profile.AlgoOrderProperty(i).Unit)
        Next
    End Sub
End Module
