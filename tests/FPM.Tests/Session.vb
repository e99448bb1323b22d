Imports System.Linq
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports FPM

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program the way a user does, on a UI thread of its own, and answers the windows it
''' opens: the licence (Yes unless told), the camera-setting dialog (the INI given, or no camera),
''' message boxes (recorded, then OK) and the dialogs queued by the test (file, ROI, mask); any
''' other modal window is cancelled. The test's steps run once the main window shows.
''' </summary>
Public Class Session
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Dialogs As New Queue(Of Action(Of Form))
    Public Licence As DialogResult = DialogResult.Yes
    Public ConfFile As String = ""
    Friend App As frmMain
    Private ReadOnly handled As New HashSet(Of Form)

    Public Shared Sub Run(ByVal steps As Action(Of Session), Optional ByVal confFile As String = "")
        Dim s As New Session With {.ConfFile = confFile}
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    s.Start(steps)
                                Catch ex As Exception
                                    failure = ExceptionDispatchInfo.Capture(If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex))
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(180000) Then Throw New TimeoutException("the program did not end")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ' Started on its own (mono FPM.Tests.exe no), the program is answered No at the licence; the
    ' line printed tells whether the main window ever showed.
    Public Shared Sub Main(ByVal args As String())
        Dim s As New Session With {.Licence = DialogResult.No}
        s.Start(Sub(session) Console.WriteLine("main window shown"))
    End Sub

    Private Sub Start(ByVal steps As Action(Of Session))
        Dim answer As New System.Windows.Forms.Timer With {.Interval = 50}
        Dim failure As Exception = Nothing
        AddHandler answer.Tick, Sub() AnswerWindows()
        ' The licence shows from the main window's Load, so its Shown is still to come.
        testSteps = Sub()
                  Try
                      steps(Me)
                  Catch ex As Exception
                      failure = ex
                  End Try
                  App.Close()
              End Sub
        answer.Start()
        GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        answer.Dispose()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private testSteps As Action

    Private Sub AnswerWindows()
        ' A dialog shown again (a file dialog keeps its window) is a new question.
        handled.RemoveWhere(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse handled.Contains(f) Then Continue For
            handled.Add(f)
            If TypeOf f Is frmLicence Then
                App = Application.OpenForms.OfType(Of frmMain)().First()
                AddHandler App.Shown, Sub() testSteps()
                If Licence = DialogResult.Yes Then CType(f, frmLicence).btnYes.PerformClick() Else CType(f, frmLicence).btnNo.PerformClick()
            ElseIf TypeOf f Is frmSelectVideoConfFile Then
                Dim dlg As frmSelectVideoConfFile = CType(f, frmSelectVideoConfFile)
                dlg.chkNotUseCamera.Checked = (ConfFile = "")
                dlg.txtConfFile.Text = ConfFile
                dlg.btnOK.PerformClick()
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = DialogResult.OK
            ElseIf Dialogs.Count > 0 Then
                Dialogs.Dequeue()(f)
            Else
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>Answers the next file dialog with this path.</summary>
    Public Sub FileAnswer(ByVal dialog As FileDialog, ByVal path As String)
        Dialogs.Enqueue(Sub(f)
                            Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                            CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = path
                            CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                        End Sub)
    End Sub

    ''' <summary>Answers the next ROI or mask dialog: does what the user does, then OK or Cancel.</summary>
    Public Sub DialogAnswer(Of T As Form)(ByVal user As Action(Of T), ByVal result As DialogResult)
        Dialogs.Enqueue(Sub(f)
                            user(CType(f, T))
                            f.DialogResult = result
                        End Sub)
    End Sub

    ''' <summary>Loads an image file through 読出, the way a user picks it.</summary>
    Public Sub LoadImage(ByVal path As String)
        FileAnswer(App.OpenFileDialog1, path)
        App.cmdLoadImage.PerformClick()
    End Sub

    ''' <summary>Registers a pattern through パターン登録: drags the rectangle, picks the point if given.</summary>
    Public Sub RegisterPattern(ByVal xs As Integer, ByVal ys As Integer, ByVal xe As Integer, ByVal ye As Integer, Optional ByVal point As Point? = Nothing)
        DialogAnswer(Of AxFVXCOMROILib.RoiDialog)(Sub(d)
                                                      d.Drag(xs, ys, xe, ye)
                                                      If point.HasValue Then d.PickPoint(point.Value.X, point.Value.Y)
                                                  End Sub, DialogResult.OK)
        App.cmdSetPattern.PerformClick()
    End Sub

    ''' <summary>Keeps the UI going (windows open, paint and get answered) for a moment.</summary>
    Public Sub Pump(Optional ByVal ms As Integer = 300)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(ms)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub
End Class
