''' <summary>
''' Test helpers: the main window as the program shows it, and the answering of the windows that
''' a command opens (message boxes and dialogs wait for a click, also in a test).
''' </summary>
Public Module Ui
    ''' <summary>The main window, the default instance that the dialogs paint into, shown.</summary>
    Public Function MainForm() As Form1
        Dim f As Form1 = Global.WindowsApplication1.My.MyProject.Forms.Form1
        If Not f.Visible Then f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The main window made again, as at a new start of the program.</summary>
    Public Function NewMainForm() As Form1
        Global.WindowsApplication1.My.MyProject.Forms.Form1 = Nothing
        Return MainForm()
    End Function

    ''' <summary>
    ''' Runs act. Each window that opens meanwhile is read (its caption and the texts of its
    ''' controls, into the list returned) and handed to reply, which fills it and clicks a button;
    ''' without reply, or when reply leaves it open, the window is closed.
    ''' </summary>
    Public Function Answer(ByVal act As Action, Optional ByVal reply As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim done As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If TypeOf f Is Form1 OrElse Not f.Visible OrElse done.Contains(f) Then Continue For
                                   done.Add(f)
                                   seen.Add(f.Text & ":" & Texts(f))
                                   If reply IsNot Nothing Then reply(f)
                                   If f.Visible Then f.Close()
                                   Exit For
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    Private Function Texts(ByVal c As Control) As String
        Dim s As String = ""
        For Each k As Control In c.Controls
            s &= k.Text & "|" & Texts(k)
        Next
        Return s
    End Function

    ''' <summary>A fresh folder for the files of one test.</summary>
    Public Function TempDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "cdmm_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function
End Module
