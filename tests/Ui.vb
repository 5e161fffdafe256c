''' <summary>
''' Test helpers: the main window as the program shows it, and the answering of the windows that
''' a command opens (message boxes and dialogs wait for a click, also in a test).
''' </summary>
Public Module Ui
    Private UiControl As Control

    ''' <summary>
    ''' Runs act on the one thread that holds the program's windows and their message loop, as the
    ''' program itself runs; an exception comes back to the test.
    ''' </summary>
    Public Sub OnUi(ByVal act As Action)
        If UiControl Is Nothing Then
            Dim ready As New Threading.ManualResetEvent(False)
            Dim t As New Threading.Thread(Sub()
                                              UiControl = New Control()
                                              Dim h As IntPtr = UiControl.Handle
                                              ready.Set()
                                              Application.Run()
                                          End Sub)
            t.SetApartmentState(Threading.ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            ready.WaitOne()
        End If
        Dim err As Exception = Nothing
        UiControl.Invoke(Sub()
                             Try
                                 act()
                             Catch ex As Exception
                                 err = ex
                             End Try
                         End Sub)
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>The main window, the default instance that the dialogs paint into, shown.</summary>
    Public Function MainForm() As Form1
        Dim f As Form1 = Global.WindowsApplication1.My.MyProject.Forms.Form1
        If Not f.Visible Then f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The main window made again, as at a new start of the program.</summary>
    Public Function NewMainForm() As Form1
        NewSection()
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
        Dim err As Exception = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If TypeOf f Is Form1 OrElse Not f.Visible OrElse done.Contains(f) Then Continue For
                                   done.Add(f)
                                   seen.Add(f.Text & ":" & Texts(f) & CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)))
                                   Dim w As Form = f
                                   w.BeginInvoke(Sub()
                                                     Try
                                                         If reply IsNot Nothing Then reply(w)
                                                     Catch ex As Exception
                                                         If err Is Nothing Then err = ex
                                                     End Try
                                                     If w.Visible Then w.Close()
                                                 End Sub)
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
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
        Return seen
    End Function

    Private Function Texts(ByVal c As Control) As String
        Return String.Concat(AllControls(c).Select(Function(k) k.Text & "|"))
    End Function

    ''' <summary>The controls of c and of the controls it holds, each before those it holds.</summary>
    Public Iterator Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each j In AllControls(k)
                Yield j
            Next
        Next
    End Function

    ''' <summary>A fresh folder for the files of one test.</summary>
    Public Function TempDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "cdmm_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function
End Module

''' <summary>Typing into the controls of an open window, as a user does.</summary>
Public Module Typing
    ''' <summary>Types text into a grid cell and leaves it; False when the cell can't be edited.</summary>
    Public Function TypeCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal col As Integer, ByVal text As String) As Boolean
        grid.CurrentCell = grid(col, row)
        If Not grid.BeginEdit(True) Then Return False
        grid.EditingControl.Text = text
        grid.EndEdit()
        Return True
    End Function

    Public Function Ctl(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    Public Sub SetText(ByVal f As Form, ByVal name As String, ByVal text As String)
        Ctl(f, name).Text = text
    End Sub

    Public Sub Press(ByVal f As Form, ByVal name As String)
        CType(Ctl(f, name), Button).PerformClick()
    End Sub
End Module

''' <summary>Commands of the main window that the tests start from.</summary>
Public Module Commands
    ''' <summary>Answers a question box with いいえ.</summary>
    Public Sub AnswerNo(ByVal f As Form)
        f.DialogResult = DialogResult.No
    End Sub

    ''' <summary>ファイル → 新規作成, dropping unsaved changes.</summary>
    Public Function NewSection() As Form1
        Dim f As Form1 = MainForm()
        Answer(Sub() f.Mnu_New.PerformClick(), AddressOf AnswerNo)
        Return f
    End Function
End Module

''' <summary>Answers for the windows that the commands open.</summary>
Public Module Answers
    ''' <summary>A file dialog: the file name typed in, then 開く or 保存.</summary>
    Public Function FileAnswer(ByVal name As String) As Action(Of Form)
        Return Sub(f)
                   If f.AcceptButton Is Nothing Then Exit Sub
                   For Each c In AllControls(f)
                       If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = name
                   Next
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>入力 → 矩形形状ブロックの追加, filled and OK.</summary>
    Public Function AddRect(ByVal w As Double, ByVal h As Double, ByVal gx As Double, ByVal gy As Double) As List(Of String)
        Return Answer(Sub() MainForm().Mnu_AddRect.PerformClick(), Sub(d) RectAnswer(d, w, h, gx, gy))
    End Function

    Public Sub RectAnswer(ByVal d As Form, ByVal w As Double, ByVal h As Double, ByVal gx As Double, ByVal gy As Double)
        If Not TypeOf d Is Dialog3 Then Exit Sub
        SetText(d, "Txt_0202", "20")
        SetText(d, "Txt_0203", "18")
        SetText(d, "Txt_0204", "10")
        SetText(d, "Txt_0205", CStr(w))
        SetText(d, "Txt_0206", CStr(h))
        SetText(d, "Txt_0207", CStr(gx))
        SetText(d, "Txt_0208", CStr(gy))
        Press(d, "OK_Button")
    End Sub
End Module

''' <summary>
''' Keeps the user's recent files (the registry key that the program reads at start) while the
''' tests that save and open through the menu write into it, and puts them back after them.
''' </summary>
Public Class RecentFilesKept
    Implements IDisposable
    Private Const App As String = "Software\" & ThisApp
    Private Const Key As String = App & "\" & ThisKey
    Private ReadOnly AppExisted As Boolean = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(App) IsNot Nothing
    Private ReadOnly Existed As Boolean = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Key) IsNot Nothing
    Private ReadOnly Names As String() = Enumerable.Range(1, 4).Select(Function(i) GetRegValue(Key, "File" & i)).ToArray()

    Public Sub Dispose() Implements IDisposable.Dispose
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(If(AppExisted, Key, App), False)
        If Not Existed Then Return
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Key).Close()
        For i As Integer = 0 To Names.Length - 1
            If Names(i) IsNot Nothing Then SetRegValue(Key, "File" & (i + 1), Names(i))
        Next
    End Sub
End Class
