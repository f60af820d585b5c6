' Test helpers: drives the program's own forms as a user does. Steps run one per timer tick inside
' whatever message loop is open, so a step may open a screen with ShowDialog and the next steps act
' on that screen; a step that returns False is tried again on the next tick.
Imports System.Reflection

Module UI
    Private ReadOnly mSteps As New List(Of Func(Of Boolean))
    Private mError As Exception
    Private mDeadline As Date
    Public ReadOnly Messages As New List(Of String)

    Public ReadOnly Property Folder As String
        Get
            Return IO.Path.GetDirectoryName(GetType(frmStart01).Assembly.Location) & IO.Path.DirectorySeparatorChar
        End Get
    End Property

    ' Clears the data files and starts the program as its application framework does.
    Public Function Start() As frmMenu01
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            f.Dispose()
        Next
        For Each strFile As String In IO.Directory.GetFiles(Folder)
            Select Case IO.Path.GetExtension(strFile).ToLower()
                Case ".dll", ".exe", ".config", ".pdb"
                Case Else
                    If Not strFile.ToLower().EndsWith("tmp.xlsx") Then IO.File.Delete(strFile)
            End Select
        Next
        For Each strDir As String In IO.Directory.GetDirectories(Folder)
            IO.Directory.Delete(strDir, True)
        Next
        gudtSettei = New gutpSettei
        gstrBfd = ""
        gstrCode = ""
        Messages.Clear()
        mReadySince.Clear()
        Global.WindowsApplication1.My.MyProject.Forms.frmStart01.Show()
        ' The menu is settled as the active window before the test goes on.
        Dim menu As frmMenu01 = Global.WindowsApplication1.My.MyProject.Forms.frmMenu01
        Dim dtmUntil As Date = Now.AddSeconds(10)
        Do Until Ready(menu) OrElse Now > dtmUntil
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return menu
    End Function

    Public Sub Run(ByVal ParamArray steps() As Func(Of Boolean))
        mSteps.Clear()
        mSteps.AddRange(steps)
        mError = Nothing
        RemoveHandler Application.ThreadException, AddressOf Failed
        AddHandler Application.ThreadException, AddressOf Failed
        mDeadline = Now.AddSeconds(60)
        Using timer As New Timer With {.Interval = 20}
            AddHandler timer.Tick, AddressOf Tick
            timer.Start()
            Do While mSteps.Count > 0 AndAlso mError Is Nothing
                Application.DoEvents()
                Threading.Thread.Sleep(5)
                If Now > mDeadline Then mError = New TimeoutException(State())
            Loop
            timer.Stop()
        End Using
        CloseDialogs()
        If mError IsNot Nothing Then Throw New Exception("step failed: " & mError.Message, mError)
    End Sub

    ' An error the program does not handle fails the test with its own message.
    Private Sub Failed(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        If mError Is Nothing Then mError = e.Exception
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        If mError IsNot Nothing Then CloseDialogs() : Return
        If Now > mDeadline Then mError = New TimeoutException(State()) : Return
        If mSteps.Count = 0 Then Return
        Dim stp As Func(Of Boolean) = mSteps(0)
        mSteps.RemoveAt(0)
        ' Mono fires no timer again while its Tick runs, so a step that opens a screen leaves a
        ' new timer to run the steps inside that screen.
        Dim nested As New Timer With {.Interval = 20}
        AddHandler nested.Tick, AddressOf Tick
        nested.Start()
        Try
            If Not stp() Then mSteps.Insert(0, stp)
        Catch ex As Exception
            mError = ex
        Finally
            nested.Dispose()
        End Try
    End Sub

    Private Function State() As String
        Return mSteps.Count & " steps left; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name & If(f Is Form.ActiveForm, "*", ""))) &
               "; focus: " & If(Form.ActiveForm?.ActiveControl?.Name, "-") & "; X: " & XActiveWindow("getactivewindow getwindowname") & "; messages: " & String.Join(" | ", Messages)
    End Function

    Private Sub CloseDialogs()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.Modal Then f.Close()
        Next
    End Sub

    ' The program's own form instances, as the menu opens them (My.Forms).
    Public ReadOnly Property F As Global.WindowsApplication1.My.MyProject.MyForms
        Get
            Return Global.WindowsApplication1.My.MyProject.Forms
        End Get
    End Property

    Public Function Act(ByVal action As Action) As Func(Of Boolean)
        Return Function()
                   action()
                   Return True
               End Function
    End Function

    Public Function WaitFor(ByVal condition As Func(Of Boolean)) As Func(Of Boolean)
        Return condition
    End Function

    ' Lets the program handle what was typed when nothing on the screen shows it.
    Public Function Pause(ByVal intMilliseconds As Integer) As Func(Of Boolean)
        Dim dtmStart As Date = Date.MinValue
        Return Function()
                   If dtmStart = Date.MinValue Then dtmStart = Now
                   Return (Now - dtmStart).TotalMilliseconds >= intMilliseconds
               End Function
    End Function

    ' Waits until the screen is the active window.
    Public Function Shown(ByVal frm As Func(Of Form)) As Func(Of Boolean)
        Return Function() Active(frm())
    End Function

    ' Keys pressed on the keyboard (xdotool key names such as F3, Return, Escape) once the screen
    ' is the active window.
    Public Function Keys(ByVal frm As Func(Of Form), ByVal strKeys As String) As Func(Of Boolean)
        Return Function() Xdotool(frm(), "key --delay 40 " & strKeys)
    End Function

    ' Once the program has put the focus in the box, puts the text into it as typed and confirms
    ' it with Enter.
    Public Function Enter(ByVal box As Func(Of Control), ByVal strText As String) As Func(Of Boolean)
        Return Function()
                   If Not box().Focused OrElse Not Ready(box().FindForm()) Then Return False
                   box().Text = strText
                   Return Xdotool(box().FindForm(), "key Return")
               End Function
    End Function

    ' Waits until the program has put the focus in the box.
    Public Function Focused(ByVal box As Func(Of Control)) As Func(Of Boolean)
        Return Function() box().Focused
    End Function

    ' Moves the focus into the box, as a click on it does.
    Public Function Click(ByVal box As Func(Of Control)) As Func(Of Boolean)
        Return Function()
                   If Not Active(box().FindForm()) Then Return False
                   If Not box().Focused Then box().Focus()
                   Return box().Focused
               End Function
    End Function

    ' The keys reach the program through the X server and are handled once the step returns to
    ' the screen's message loop.
    Private Function Xdotool(ByVal frm As Form, ByVal strArgs As String) As Boolean
        If Not Ready(frm) Then Return False
        Using p As Process = Process.Start(New ProcessStartInfo("xdotool", strArgs) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Return True
    End Function

    ' The screen is the active window, in the program and in the X server.
    ' Mono gives no ActiveForm for a dialog instance shown a second time, so its focus counts too.
    Private Function Active(ByVal frm As Form) As Boolean
        Return Form.ActiveForm Is frm OrElse (frm.Visible AndAlso frm.ContainsFocus)
    End Function

    ' It must have stayed so for a moment, so that the window manager's activation has reached it.
    Private Function Ready(ByVal frm As Form) As Boolean
        If Not Active(frm) OrElse XActiveWindow("getactivewindow getwindowname") <> frm.Text Then
            mReadySince.Remove(frm)
            Return False
        End If
        If Not mReadySince.ContainsKey(frm) Then mReadySince(frm) = Now
        Return (Now - mReadySince(frm)).TotalMilliseconds >= 300
    End Function
    Private ReadOnly mReadySince As New Dictionary(Of Form, Date)

    ' The window that has the keyboard in the X server (xdotool getactivewindow).
    Public Function XActiveWindow(ByVal strCommand As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo("xdotool", strCommand) With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
            XActiveWindow = p.StandardOutput.ReadToEnd().Trim()
            p.WaitForExit()
        End Using
    End Function

    ' Closes the window with that title (the Excel stand-in's) once it is shown.
    Public Function CloseWindow(ByVal strTitle As String) As Func(Of Boolean)
        Dim blnSeen As Boolean = False
        Return Function()
                   If Application.OpenForms.Cast(Of Form).Any(Function(f) f.Text = strTitle) Then
                       blnSeen = True
                       Dim frm As Form = Application.OpenForms.Cast(Of Form).First(Function(f) f.Text = strTitle)
                       If frm.Visible Then frm.Close()
                       Return False
                   End If
                   Return blnSeen
               End Function
    End Function

    ' Answers the message box that is open with the button of that result, keeping its text.
    Public Function Answer(Optional ByVal result As DialogResult = DialogResult.OK) As Func(Of Boolean)
        Return Function()
                   Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                   If box Is Nothing OrElse Not Ready(box) Then Return False
                   Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                   Dim buttons() As Button = box.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                   buttons.First(Function(b) b IsNot Nothing AndAlso b.Text = result.ToString()).PerformClick()
                   Return True
               End Function
    End Function
End Module
