Option Strict Off

Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, through its own start (My.Application.Run, which shows Form1), on a
''' thread of its own in a temporary working folder, and runs the tests' code on that thread.
''' Message boxes are answered with OK and their texts kept in Messages; a dialog that a test
''' expects is answered by the handler it gives to Answer.
''' </summary>
Friend Module Program
    Public Folder As String
    Public MainForm As Form1
    Public Messages As New List(Of String)
    Private Answers As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private Poller As Threading.Timer
    Private ReadOnly Folder_Lock As New Object

    Public Sub Start()
        SyncLock Folder_Lock
            If MainForm IsNot Nothing Then Return
            Folder = Path.Combine(Path.GetTempPath(), "Project1Tests" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Folder)
            Environment.CurrentDirectory = Folder
            Dim T As New Thread(Sub()
                                    Project1.My.MyProject.Application.Run(New String() {})
                                End Sub)
            T.SetApartmentState(ApartmentState.STA)
            T.IsBackground = True
            T.Start()
            Dim Until As Date = Now.AddSeconds(60)
            Do While MainForm Is Nothing And Now < Until
                Thread.Sleep(100)
                For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf F Is Form1 Then MainForm = F
                Next
            Loop
            ' Form1_Load ends with ResetEverything, which sets Num_Alpha to 30.
            Poller = New Threading.Timer(AddressOf Poll, Nothing, 100, 100)
            Do While Num_Alpha <> 30 And Now < Until
                Thread.Sleep(100)
            Loop
        End SyncLock
    End Sub

    ''' <summary>Runs the code on the program's thread and returns what it returns.</summary>
    Public Function Run(Of T)(Code As Func(Of T)) As T
        Start()
        Return MainForm.Invoke(Code)
    End Function

    Public Sub Run(Code As Action)
        Start()
        MainForm.Invoke(Code)
    End Sub

    ''' <summary>The next time a form of this type is shown, Handler is run on it once.</summary>
    Public Sub Answer(TypeName As String, Handler As Action(Of Form))
        SyncLock Answers
            Answers.Add(New KeyValuePair(Of String, Action(Of Form))(TypeName, Handler))
        End SyncLock
    End Sub

    ''' <summary>
    ''' The newest open form is the one a modal loop serves, so the answers are posted to it.
    ''' </summary>
    Private Sub Poll(State As Object)
        Try
            Dim Newest As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.IsHandleCreated)
            If Newest IsNot Nothing Then Newest.BeginInvoke(New Action(AddressOf AnswerOpenForms))
        Catch
        End Try
    End Sub

    Private Sub AnswerOpenForms()
        Dim Open = Application.OpenForms.Cast(Of Form).Where(Function(F) F.Visible).ToList()
        ' A dialog whose Load shows a message box is answered only once the box is gone.
        Dim Boxes = Open.Where(Function(F) F.GetType().Name = "MessageBoxForm").ToList()
        If Boxes.Count > 0 Then Open = Boxes
        For Each F As Form In Open
            Dim Name As String = F.GetType().Name
            If Name = "MessageBoxForm" Then
                Dim Field = F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                SyncLock Messages
                    Messages.Add(If(Field Is Nothing, F.Text, CStr(Field.GetValue(F))))
                End SyncLock
                ' The first button is OK, or Yes where the box asks.
                Dim Buttons = F.Controls.OfType(Of Button)().ToList()
                If Buttons.Count > 0 Then Buttons(0).PerformClick() Else F.Close()
                Continue For
            End If
            ' A dialog is answered once its Load has ended and it has been shown.
            If Not CBool(GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)) Then Continue For
            Dim Handler As Action(Of Form) = Nothing
            SyncLock Answers
                For Each A In Answers
                    If A.Key = Name Then
                        Handler = A.Value
                        Answers.Remove(A)
                        Exit For
                    End If
                Next
            End SyncLock
            If Handler IsNot Nothing Then Handler(F)
        Next
    End Sub

    ''' <summary>The messages shown since the last call.</summary>
    Public Function TakeMessages() As List(Of String)
        SyncLock Messages
            Dim Taken As New List(Of String)(Messages)
            Messages.Clear()
            Return Taken
        End SyncLock
    End Function

    ''' <summary>Calls a Private or Friend member of the program's own code by name.</summary>
    Public Function CallPrivate(Target As Object, Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType().InvokeMember(Name, BindingFlags.InvokeMethod Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, Target, Args)
    End Function

    Public Function GetPrivate(Target As Object, Name As String) As Object
        Return Target.GetType().InvokeMember(Name, BindingFlags.GetField Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, Target, Nothing)
    End Function

    Public Sub SetPrivate(Target As Object, Name As String, Value As Object)
        Target.GetType().InvokeMember(Name, BindingFlags.SetField Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, Target, New Object() {Value})
    End Sub
End Module

''' <summary>Steps that several tests take through the program's menus.</summary>
Friend Module Steps
    ''' <summary>File > Reset (answered Yes), then a NACA 4-digit section in slot 1.</summary>
    Public Sub Fresh()
        Run(Sub() MainForm.mnuResetAll_Click(Nothing, EventArgs.Empty))
        CreateNaca4()
        TakeMessages()
    End Sub

    ''' <summary>Moves a dialog's scroll bar as a user would, through its own handler.</summary>
    Public Sub Scroll(Dialog As Form, Handler As String, Value As Integer)
        CallPrivate(Dialog, Handler, Nothing, New ScrollEventArgs(ScrollEventType.EndScroll, Value))
    End Sub

    ''' <summary>A part of the file dialog that Mono shows as the form F, by its field name.</summary>
    Public Function FileDialogPart(F As Form, Name As String) As Object
        Dim Dialog = F.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)
        Return GetType(FileDialog).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog)
    End Function

    ''' <summary>
    ''' Clicks a button of Mono's file dialog. Closing the dialog stops its thumbnail thread, which
    ''' holds a lock while it waits for this thread, so the lock is taken first, or the click waits
    ''' for the next poll.
    ''' </summary>
    Public Sub ClickFileDialog(F As Form, Name As String)
        Dim View = FileDialogPart(F, "mwfFileView")
        Dim Creator = View.GetType().GetField("thumbCreator", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(View)
        Dim Thumbnails = If(Creator Is Nothing, New Object, Creator.GetType().GetField("lockobject", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Creator))
        If Not Monitor.TryEnter(Thumbnails) Then
            Answer(F.GetType().Name, Sub(Again) ClickFileDialog(Again, Name))
            Return
        End If
        Try
            CType(FileDialogPart(F, Name), Button).PerformClick()
        Finally
            Monitor.Exit(Thumbnails)
        End Try
    End Sub

    ''' <summary>Create > NACA 4 and 5 digit with the dialog's values as they stand, then OK.</summary>
    Public Sub CreateNaca4()
        Answer("frmNACAGenerate4", Sub(F) CType(F, frmNACAGenerate4).UpdateCalcs.PerformClick())
        Run(Sub() MainForm.mnuNACAGenerate4_Click(Nothing, EventArgs.Empty))
    End Sub
End Module
