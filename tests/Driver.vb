Imports System.Reflection
Imports MicroFour.StrataFrame.Application

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program with AppMain's handlers wired as Main wires them, while a timer does each step
''' on the open form of the step's title, as a user would.
''' </summary>
Module Driver
    Private Steps As Queue(Of (Title As String, Act As Action(Of Form)))
    Private Failure As Exception
    Private Started As DateTime

    Sub New()
        For Each pair In {"SetDataSources:SetDataSources", "InitializingApplication:InitApplication", "ShowGateway:ShowGateway", _
                          "ShowLoginAndInitializeForm:ShowLoginAndInitMainForm", "UnhandledExceptionFound:UnhandledExceptionFound"}
            Dim names = pair.Split(":"c)
            Dim ev = GetType(StrataFrameApplication).GetEvent(names(0))
            ev.AddEventHandler(Nothing, [Delegate].CreateDelegate(ev.EventHandlerType, GetType(ErrorSample.AppMain).GetMethod(names(1), BindingFlags.NonPublic Or BindingFlags.Static)))
        Next
    End Sub

    Sub Run(ByVal ParamArray steps() As (Title As String, Act As Action(Of Form)))
        Driver.Steps = New Queue(Of (Title As String, Act As Action(Of Form)))(steps)
        Failure = Nothing
        Started = DateTime.Now
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, AddressOf Tick
            timer.Start()
            StrataFrameApplication.RunApplication()
        End Using
        If Failure IsNot Nothing Then Throw New Exception("A step failed", Failure)
        Assert.Empty(Driver.Steps)
    End Sub

    ''' <summary>Does the next step once its form is open; after a failure or 30 seconds, closes every form.</summary>
    Private Sub Tick()
        Dim open = Application.OpenForms.Cast(Of Form).Where(Function(o) o.Visible).ToList()
        Dim waited = (DateTime.Now - Started).TotalSeconds
        If Failure Is Nothing AndAlso waited > 30 Then Failure = New TimeoutException("Waited for " & If(Steps.Count > 0, Steps.Peek().Title, "the end"))
        If Failure IsNot Nothing Then
            If waited > 60 Then Console.Error.WriteLine(Failure) : Environment.Exit(1)
            open.ForEach(Sub(o) o.Close())
        ElseIf Steps.Count > 0 AndAlso open.Exists(Function(o) o.Text = Steps.Peek().Title) Then
            Dim form = open.Last(Function(o) o.Text = Steps.Peek().Title)
            Try
                Steps.Dequeue().Act(form)
            Catch ex As Exception
                Failure = ex
            End Try
        End If
    End Sub

    ''' <summary>Gives the program a new user's empty application data folder, as at the first start.</summary>
    Sub NewUser()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName)
    End Sub

    ''' <summary>The first start's connection dialog: OK keeps its string.</summary>
    Public ReadOnly Connection As (String, Action(Of Form)) = ("ErrorSample Connection", Sub(f) Fill(f, "OK"))

    ''' <summary>Chooses the item of Form1's menus once the step is done, as the dialog it opens would stop the timer.</summary>
    Function Choose(ByVal item As String) As (String, Action(Of Form))
        Return ("Form1", Sub(f) f.BeginInvoke(New Action(AddressOf f.MainMenuStrip.Items.Cast(Of ToolStripMenuItem).SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)).First(Function(m) m.Text = item).PerformClick)))
    End Function

    Function Login(ByVal user As String, ByVal password As String) As (String, Action(Of Form))
        Return ("Login", Sub(f) Fill(f, "OK", user, password))
    End Function

    ''' <summary>Fills the form's text boxes in order (Nothing leaves one as it is), then presses the button.</summary>
    Sub Fill(ByVal f As Form, ByVal button As String, ByVal ParamArray texts() As String)
        Dim boxes = All(f).OfType(Of TextBox).ToList()
        For i = 0 To texts.Length - 1
            If texts(i) IsNot Nothing Then boxes(i).Text = texts(i)
        Next
        All(f).OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
    End Sub

    Function Message(ByVal f As Form) As String
        Return All(f).First(Function(c) c.Name = "Message").Text
    End Function

    Function All(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(All(c)))
    End Function
End Module
