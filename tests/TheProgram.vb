Imports System.Threading
Imports System.Xml.Serialization

''' <summary>
''' Starts Anakuma as its users start it, through its own entry point (My.MyApplication, whose main
''' form is the default FMain), on a thread of its own. Test code runs on that thread, where the
''' program's default form instances live; the dialogs that a handler opens are answered from the
''' test's thread.
''' </summary>
Friend Module TheProgram

    ''' <summary>The seat PCs' shared folders and 保存先 of the tests, under the root's tmp.</summary>
    Friend Const Root As String = "/tmp/anakuma-tests"
    Friend Const DstFolder As String = Root & "/dst"

    Private Carrier As Control
    Private UiThread As Thread

    ''' <summary>The program's default FMain: read it on the program's thread.</summary>
    Friend ReadOnly Property Main As FMain
        Get
            Return Anakuma.My.MyProject.Forms.FMain
        End Get
    End Property

    ''' <summary>The folder of settings.xml and pcdata.xml: Application.StartupPath under the runner.</summary>
    Friend Function DataFile(ByVal name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
    End Function

    ''' <summary>
    ''' Writes settings.xml (3 classes, a tick a second) and pcdata.xml: seat PC 5 is PC05, whose
    ''' shared folder Root/pc05/share is made empty here, as is 保存先.
    ''' </summary>
    Friend Sub Configure(Optional ByVal noMember As String = "1107")
        If Directory.Exists(Root) Then Directory.Delete(Root, True)
        Directory.CreateDirectory(DstFolder)
        Dim pcs(44) As PCName
        pcs(0) = New PCName
        For i As Integer = 1 To 44
            pcs(i) = New PCName With {.SourcePC = "PC" & i.ToString("00"), .DstPC = "tmp\anakuma-tests\pc" & i.ToString("00"), .DstFolder = "share"}
            Directory.CreateDirectory(Share(i))
        Next
        Using file As New FileStream(DataFile("pcdata.xml"), FileMode.Create)
            Call New XmlSerializer(GetType(PCName())).Serialize(file, pcs)
        End Using
        Dim setting As New Settings With {.ClassNum = 3, .DstFolder = DstFolder, .IntervalTime = 1, .NoMember = noMember}
        Using file As New FileStream(DataFile("settings.xml"), FileMode.Create)
            Call New XmlSerializer(GetType(Settings)).Serialize(file, setting)
        End Using
    End Sub

    Friend Function Share(ByVal seatPC As Integer) As String
        Return Root & "/pc" & seatPC.ToString("00") & "/share"
    End Function

    ''' <summary>Starts the program, answers the dialogs that open before its window shows, and returns their captions.</summary>
    Friend Function Start(ByVal ParamArray answers() As DialogResult) As String()
        Dim ready As New ManualResetEvent(False)
        UiThread = New Thread(Sub()
                                  Carrier = New Control()
                                  Dim handle = Carrier.Handle
                                  ready.Set()
                                  GetType(FMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
                              End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        ready.WaitOne()
        Dim captions = Answer(answers)
        WaitFor(Function() Main.Visible)
        Return captions
    End Function

    ''' <summary>Ends the program's thread, saying yes to 終了's question and to whatever else is open.</summary>
    Friend Sub Quit()
        If UiThread Is Nothing OrElse Not UiThread.IsAlive Then Exit Sub
        Carrier.BeginInvoke(New Action(AddressOf Application.ExitThread))
        For tries As Integer = 1 To 100
            If UiThread.Join(100) Then Exit For
            Carrier.BeginInvoke(New Action(Sub()
                                               For Each dialog In OpenDialogs()
                                                   dialog.DialogResult = DialogResult.Yes
                                               Next
                                           End Sub))
        Next
    End Sub

    Friend Function Ended() As Boolean
        Return UiThread.Join(10000)
    End Function

    Friend Sub Ui(ByVal action As Action)
        Carrier.Invoke(action)
    End Sub

    Friend Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Return DirectCast(Carrier.Invoke(f), T)
    End Function

    ''' <summary>Runs the action on the program's thread, answers the dialogs it opens in turn, and returns their captions.</summary>
    Friend Function Press(ByVal action As Action, ByVal ParamArray answers() As DialogResult) As String()
        Dim running = Carrier.BeginInvoke(action)
        Dim captions = Answer(answers)
        Carrier.EndInvoke(running)
        Return captions
    End Function

    Private Function Answer(ByVal answers() As DialogResult) As String()
        Dim captions As New List(Of String)
        Dim answered As New List(Of Form)
        For Each result In answers
            Dim dialog As Form = Nothing
            WaitFor(Function()
                        dialog = OpenDialogs.Except(answered).FirstOrDefault
                        Return dialog IsNot Nothing
                    End Function)
            answered.Add(dialog)
            ' The last answer may end the program: nothing is asked of its thread after it.
            captions.Add(Ui(Function()
                                dialog.DialogResult = result
                                Return dialog.Text
                            End Function))
        Next
        Return captions.ToArray
    End Function

    ''' <summary>The modal windows open on the program's thread: message boxes, Splash, the folder dialog.</summary>
    Friend Function OpenDialogs() As Form()
        Return Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToArray
    End Function

    ''' <summary>Waits, on the program's thread, until the condition holds.</summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit = Date.Now.AddSeconds(20)
        Do Until Ui(condition)
            If Date.Now > limit Then Throw New TimeoutException("the program did not get there")
            Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Seat number's cell on the seat map, numbered down the columns.</summary>
    Friend Function Seat(ByVal number As Integer) As DataGridViewCell
        Return Main.SeatPanel.Rows((number - 1) Mod 4).Cells((number - 1) \ 4)
    End Function

    Friend Function Texts(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).ToArray
    End Function

    ''' <summary>ファイル名間違い's rows, each file name and its reason.</summary>
    Friend Function Missed() As String()
        Return Ui(Function() Main.MissList.Items.Cast(Of ListViewItem).Select(Function(item) item.Text & " " & item.SubItems(1).Text).ToArray)
    End Function

    ''' <summary>Raises a component's event as Windows Forms does: a timer's Tick, a grid's mouse events.</summary>
    Friend Sub Raise(ByVal target As Object, ByVal eventName As String, ByVal args As EventArgs)
        target.GetType.GetMethod("On" & eventName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Type() {args.GetType}, Nothing).Invoke(target, New Object() {args})
    End Sub

End Module
