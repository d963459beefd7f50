' Every test reads and writes the same VB program settings, so none may run beside another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Settings
    ''' <summary>
    ''' Deletes all of the add-in's settings, then saves the given name/value pairs.
    ''' </summary>
    Friend Sub Reset(ParamArray pairs As String())
        Try
            DeleteSetting("bralaria GmbH", "dalmeLia")
        Catch ex As ArgumentException
        End Try
        For i As Integer = 0 To pairs.Length - 1 Step 2
            SaveSetting("bralaria GmbH", "dalmeLia", pairs(i), pairs(i + 1))
        Next
    End Sub
End Module
