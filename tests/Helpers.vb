Imports System.IO
Imports System.Reflection

' Every test reads and writes the same VB program settings, so none may run beside another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Helpers
    ''' <summary>
    ''' Paths are lower case: the add-in lower-cases every path it reads.
    ''' </summary>
    Friend ReadOnly Folder As String = "/tmp/dalmelia-tests"

    ''' <summary>
    ''' Deletes all of the add-in's settings and the test folder's files, then saves the given
    ''' name/value pairs.
    ''' </summary>
    Friend Sub Reset(ParamArray pairs As String())
        Try
            DeleteSetting("bralaria GmbH", "dalmeLia")
        Catch ex As ArgumentException
        End Try
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            SaveSetting("bralaria GmbH", "dalmeLia", pairs(i), pairs(i + 1))
        Next
    End Sub

    ''' <summary>
    ''' A new module, connected the way the host connects it.
    ''' </summary>
    Friend Function Loaded(Optional ByVal version As Integer = 16) As AddinModule
        Dim m As New AddinModule()
        m.ConnectHost(Nothing, version)
        Return m
    End Function

    ''' <summary>
    ''' Writes an executable script named name into the test folder that writes its arguments to
    ''' name.out there.
    ''' </summary>
    Friend Sub Script(ByVal name As String)
        Dim path As String = Folder & "/" & name
        File.WriteAllText(path, "#!/bin/sh" & vbLf & "printf '%s\n' ""$*"" > '" & path & ".out'" & vbLf)
        Process.Start("chmod", "+x '" & path & "'").WaitForExit()
    End Sub

    ''' <summary>
    ''' The server's sync script as the add-in finds it in the folder setting Folder/srv: it checks
    ''' for the file Folder/srv\name (a backslash in the name) and Mono starts Folder/srv/name.
    ''' </summary>
    Friend Sub SyncScript(ByVal name As String)
        File.WriteAllText(Folder & "/srv\" & name, "")
        Directory.CreateDirectory(Folder & "/srv")
        Script("srv/" & name)
    End Sub

    ''' <summary>
    ''' What the script of that name was started with, or Nothing when it did not run within the
    ''' time given.
    ''' </summary>
    Friend Function Ran(ByVal name As String, Optional ByVal seconds As Integer = 5) As String
        Dim out As String = Folder & "/" & name & ".out"
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do
            If File.Exists(out) AndAlso File.ReadAllText(out).EndsWith(vbLf) Then Return File.ReadAllText(out).TrimEnd()
            Threading.Thread.Sleep(50)
        Loop While Date.Now < until
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs action; each modal window it opens (a dialog or a message box) is handed once to
    ''' onShown, which reads what it needs and closes it.
    ''' </summary>
    Friend Sub WithModal(ByVal action As Action, ByVal onShown As Action(Of Form))
        Dim seen As New HashSet(Of Form)
        Using t As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If f.Visible AndAlso f.Modal AndAlso seen.Add(f) Then onShown(f)
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
    End Sub

    ''' <summary>
    ''' Runs action and returns the text of each message box it shows, closing them.
    ''' </summary>
    Friend Function Messages(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        WithModal(action, Sub(f)
                              texts.Add(MessageText(f))
                              f.Close()
                          End Sub)
        Return texts
    End Function

    Friend Function MessageText(ByVal box As Form) As String
        ' Mono's message box keeps its text in this field.
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function
End Module
