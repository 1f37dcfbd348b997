Imports System.IO
Imports Fenbevel.Framework.Business.Security
Imports Fenbevel.Framework.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared steps of the tests: the signed-in main window, the user's menu resources, the log file,
''' and the dialogs that a call shows (closed again so that no modal dialog stays open).
''' </summary>
Friend Module TestSupport
    ''' <summary>
    ''' Menu resources and the identity are set before the main form is created, and one DoEvents
    ''' pass lets the shown form process its pending messages.
    ''' </summary>
    Friend Function OpenMainForm(ByVal menuResources As String) As MainForm
        SetMenuResources(menuResources)
        SecurityHelper.SetIdentity("tester", "tester")
        Dim main As New MainForm
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Friend Sub SetMenuResources(ByVal menuResources As String)
        AppDomain.CurrentDomain.SetData(Consts.ApplicationDomain.CurrentMenuResources, menuResources)
    End Sub

    Friend Function ReadLog() As String
        ' A missing log file yields an empty string rather than an exception.
        Dim logPath As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "Log.txt")
        Return If(File.Exists(logPath), File.ReadAllText(logPath), String.Empty)
    End Function

    ''' <summary>
    ''' The Windows Forms timer ticks on the UI thread every 100 ms, so it still runs while the
    ''' action blocks in a modal dialog's message loop, records the dialog as "TypeName:Text" and
    ''' closes it.
    ''' </summary>
    Friend Function DialogsShownDuring(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' OpenForms is copied to a list first, because closing a
                                       ' form changes that collection during the loop.
                                       For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If dialog.Modal Then
                                               shown.Add(dialog.GetType().Name & ":" & dialog.Text)
                                               dialog.Close()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return shown
    End Function

    ''' <summary>
    ''' Processes messages for the given time, sleeping 20 ms between passes; zero or negative
    ''' returns at once.
    ''' </summary>
    Friend Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub
End Module
