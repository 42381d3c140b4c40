''' <summary>
''' Opens the program's own default instances, as the running program does, on one fresh main
''' window per test, with the update server's stand-in serving the folder that Serve writes.
''' </summary>
Module Ui
    ReadOnly Served As DirectoryInfo = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
    ReadOnly Port As Integer = FreePort()
    ReadOnly Server As New UpdateServer(Port, Served.FullName)
    ReadOnly Work As New Concurrent.BlockingCollection(Of Action)

    ''' <summary>
    ''' Set before the program's first web request, which is when Mono reads http_proxy; Windows
    ''' always sets temp.
    ''' </summary>
    Sub New()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port & "/")
        Environment.SetEnvironmentVariable("temp", Served.CreateSubdirectory("temp").FullName)
        Server.Start()
        Dim owner As New Thread(Sub()
                                    For Each test In Work.GetConsumingEnumerable()
                                        test()
                                    Next
                                End Sub) With {.IsBackground = True}
        owner.SetApartmentState(ApartmentState.STA)
        owner.Start()
    End Sub

    ''' <summary>Runs a test on the one thread that owns every window, as in the program, with the served version equal.</summary>
    Sub OnUi(test As Action)
        Serve("1")
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             test()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Function FreePort() As Integer
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = DirectCast(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    Sub Serve(version As String)
        File.WriteAllText(Path.Combine(Served.FullName, "updat2bout.ini"), version)
    End Sub

    Sub WithoutServer(action As Action)
        Server.Stop()
        Try
            action()
        Finally
            Server.Start()
        End Try
    End Sub

    Function Forms() As _2bout.My.MyProject.MyForms
        Return _2bout.My.MyProject.Forms
    End Function

    Function NewMain() As _2bout.Main_Frm
        Forms.Main_Frm = Nothing
        Forms.Annonce_Frm = Nothing
        Forms.Main_Frm.Show()
        Application.DoEvents()
        Return Forms.Main_Frm
    End Function

    Function Member(name As String) As MemberInfo
        Return GetType(_2bout.Main_Frm).GetMember(name, BindingFlags.NonPublic Or BindingFlags.Instance)(0)
    End Function

    Sub SetField(f As Object, name As String, value As Object)
        DirectCast(Member(name), FieldInfo).SetValue(f, value)
    End Sub

    Sub CallSub(f As Object, name As String)
        DirectCast(Member(name), MethodInfo).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ''' <summary>Runs action, answering No to every dialog it opens; gives the dialogs' texts.</summary>
    Function Answered(action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Using t As New Windows.Forms.Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   For Each d As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If d IsNot Forms.Main_Frm Then
                                           ' Mono's message box draws its text itself and keeps it in this field.
                                           seen.Add(CStr(d.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d)))
                                           d.DialogResult = DialogResult.No
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Return seen
    End Function
End Module
