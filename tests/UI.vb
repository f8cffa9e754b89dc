Imports System.Reflection
Imports System.Threading

' The tests' steps run on one UI thread, as the program's do: the forms' default instances belong
' to the thread that made them.
Friend Module UI
    Friend ReadOnly Folder As String = Path.GetDirectoryName(GetType(Browser).Assembly.Location)
    Private ReadOnly host As Control = StartHost()

    Private Function StartHost() As Control
        Dim made As Control = Nothing
        Dim ready As New ManualResetEvent(False)
        Dim uiThread As New Thread(Sub()
                                       made = New Control()
                                       made.CreateControl()
                                       ready.Set()
                                       Application.Run()
                                   End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
        Return made
    End Function

    Friend Sub Run(ByVal steps As Action)
        host.Invoke(steps)
    End Sub

    Friend Function Forms() As Global.pyBibleFREE.My.MyProject.MyForms
        Return Global.pyBibleFREE.My.MyProject.Forms
    End Function

    ' Closes every window, the Browser last (it saves LastStudy.xml then), and starts the program
    ' again with the given LastStudy.xml.
    Friend Function Start(ByVal simplified As Integer, ByVal lastStudy As String) As Browser
        CloseAll()
        File.WriteAllText(Path.Combine(Folder, "LastStudy.xml"), "<InitParams><Param><isSimplifiedC>" & simplified & "</isSimplifiedC><LastStudy>" & lastStudy & "</LastStudy></Param></InitParams>")
        pyOnOffFlag = 1
        cwOnOffFlag = 1
        Forms.Browser.Show()
        Return Forms.Browser
    End Function

    Friend Sub CloseAll()
        For Each open As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
            open.Close()
        Next
    End Sub

    ' Runs the steps, closes the message box they show and returns its caption (Nothing if none).
    Friend Function Answer(ByVal steps As Action) As String
        Dim caption As String = Nothing
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.Modal Then
                                           caption = open.Text
                                           timer.Stop()
                                           open.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        steps()
        timer.Stop()
        Return caption
    End Function

    ' Raises an event of the control through its On method, as Windows does for a key or a click.
    Friend Sub Raise(ByVal target As Control, ByVal onEvent As String, ByVal args As EventArgs)
        target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
    End Sub

    Friend Sub PressEnter(ByVal target As Control)
        Raise(target, "OnKeyPress", New KeyPressEventArgs(ControlChars.Cr))
    End Sub

    ' The page that the program last wrote under this name.
    Friend Function Page(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(Folder, "temp", name))
    End Function

    ' A copy of a shipped file in a new folder of its own.
    Friend Function CopyOf(ByVal name As String) As String
        Dim copy As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName(), name)
        Directory.CreateDirectory(Path.GetDirectoryName(copy))
        File.Copy(Path.Combine(Folder, name), copy)
        Return copy
    End Function

    ' Points the program at a new database made from the shipped script.
    Friend Sub UseDatabaseCopy()
        connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.ChangeExtension(CopyOf("pyBible.sql"), ".mdb")
    End Sub

    ' The rows of a list, each as its cells' texts joined by spaces.
    Friend Function Rows(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(row) String.Join(" ", row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text))).ToArray()
    End Function
End Module
