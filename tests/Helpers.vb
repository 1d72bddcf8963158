Imports System.IO
Imports System.Reflection

''' <summary>
''' What the tests share: the settings file that the wizard reads, a wizard started on it, the
''' shop's stand-in, calls to the forms' protected and private members, and answers to dialogs.
''' </summary>
Module Helpers

    Public ReadOnly SettingsPath As String = Application.ExecutablePath & ".settings"
    Public ReadOnly RepositoryPath As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Helpers).Assembly.Location), "../../../.."))

    Private m_objShop As Process

    Public Function StartWizard(ByVal ParamArray settings() As String) As frmWizard
        ' The wizard asks before closing unless the settings say otherwise.
        If Not settings.Any(Function(line) line.StartsWith("AskBeforeClosing")) Then settings = settings.Concat({"AskBeforeClosing=0"}).ToArray()
        File.WriteAllText(SettingsPath, "[Settings]" & vbLf & String.Join(vbLf, settings) & vbLf)
        Return OpenWizard()
    End Function

    Public Function OpenWizard() As frmWizard
        Dim wizard As New frmWizard
        wizard.Show()
        Application.DoEvents()
        Return wizard
    End Function

    Public Sub CloseWizard(ByVal wizard As frmWizard)
        wizard.AskBeforeClosing = False
        wizard.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Starts the shop's stand-in once, on a free port, and makes it every request's proxy.
    ''' </summary>
    Public Sub UseShop()
        If Not m_objShop Is Nothing Then Return
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        m_objShop = Process.Start(New ProcessStartInfo("python3", Path.Combine(RepositoryPath, "stubs/shop.py") & " " & port) With {.UseShellExecute = False})
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() m_objShop.Kill()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & port)
        WaitFor(Function()
                    Try
                        Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
                            Return True
                        End Using
                    Catch ex As Exception
                        Return False
                    End Try
                End Function)
    End Sub

    ''' <summary>
    ''' Searches from the criteria step as a user does: keywords typed, then Next.
    ''' </summary>
    Public Function Search(ByVal keywords As String, ByVal catalog As Integer, ByVal ParamArray settings() As String) As frmWizard
        UseShop()
        Dim wizard As frmWizard = StartWizard(settings.Concat({"ShowWelcome=0", "LastUsedCatalog=" & catalog}).ToArray())
        wizard.cmbKeywords.Text = keywords
        wizard.btnNext.PerformClick()
        Return wizard
    End Function

    Public Function CallMember(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim method As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return method.Invoke(target, args)
    End Function

    Public Function GetField(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function

    ''' <summary>
    ''' Runs answer on the first visible open form whose type is named typeName, once it shows; the
    ''' caller then opens the modal dialog.
    ''' </summary>
    Public Sub AnswerDialog(ByVal typeName As String, ByVal answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.GetType().Name = typeName AndAlso open.Visible Then
                                           timer.Stop()
                                           answer(open)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Runs xdotool's commands on the screen while the message loop runs, as for a user; the loop
    ''' ends half a second after xdotool.
    ''' </summary>
    Public Sub RunXdotool(ByVal script As String)
        Dim context As New ApplicationContext
        Dim xdotool As Process = Process.Start("xdotool", script)
        Dim ticksAfter As Integer = 0
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   If xdotool.HasExited Then ticksAfter += 1
                                   If ticksAfter = 5 Then
                                       timer.Stop()
                                       context.ExitThread()
                                   End If
                               End Sub
        timer.Start()
        Application.Run(context)
    End Sub

    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(20)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

End Module
