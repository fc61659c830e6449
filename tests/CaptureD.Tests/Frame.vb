<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the frame window as the program's start does, from a Settings.xml written beside the exe,
''' and acts on the modal dialogs it opens.
''' </summary>
Module Frame

    Public ReadOnly ExeFolder As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
    Public ReadOnly SettingsPath As String = Path.Combine(ExeFolder, "Settings.xml")
    Public Folder As String
    Private Failure As Exception

    ''' <summary>
    ''' Runs a test on an STA thread of its own, the kind the program's UI runs on. A modal dialog
    ''' that no test closes is closed after 15 seconds and fails the test.
    ''' </summary>
    Sub OnUi(ByVal body As Action)
        Failure = Nothing
        Dim t As New Threading.Thread(Sub()
                                          Dim watchdog As New Timer With {.Interval = 15000}
                                          AddHandler watchdog.Tick, Sub()
                                                                        If Failure Is Nothing Then Failure = New TimeoutException("a dialog stayed open")
                                                                        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Modal).ToList()
                                                                            f.Close()
                                                                        Next
                                                                    End Sub
                                          watchdog.Start()
                                          Try
                                              body()
                                          Catch ex As Exception
                                              If Failure Is Nothing Then Failure = ex
                                          End Try
                                          watchdog.Dispose()
                                          For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              f.Dispose()
                                          Next
                                      End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        t.Join()
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    ''' <summary>
    ''' Writes the shipped Settings.xml beside the exe with a new empty save folder and the given
    ''' changes ("File/Format", "2", ...; Nothing removes the element).
    ''' </summary>
    Sub WriteSettings(ByVal ParamArray changes As String())
        Folder = Path.Combine(Path.GetTempPath(), "CaptureD.Tests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim doc = XDocument.Load(Path.Combine(ExeFolder, "Shipped.xml"))
        doc.Root.Element("File").Element("SavePath").Value = Folder
        For i = 0 To changes.Length - 1 Step 2
            Dim names = changes(i).Split("/"c)
            Dim el = doc.Root.Element(names(0)).Element(names(1))
            If changes(i + 1) Is Nothing Then el.Remove() Else el.Value = changes(i + 1)
        Next
        doc.Save(SettingsPath)
    End Sub

    ''' <summary>Makes the frame window through the program's start and shows it.</summary>
    Function Start(ByVal ParamArray changes As String()) As frmMain
        WriteSettings(changes)
        Dim app As New Global.CaptureD.My.MyApplication
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(Global.CaptureD.My.MyApplication).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim frame = CType(GetType(Global.CaptureD.My.MyApplication).GetProperty("MainForm", flags).GetValue(app), frmMain)
        frame.Show()
        Application.DoEvents()
        Return frame
    End Function

    ''' <summary>Clicks a menu item and gives back the one file the click saved.</summary>
    Function Shoot(ByVal item As ToolStripItem) As String
        Dim before = Directory.GetFiles(Folder)
        item.PerformClick()
        Return Directory.GetFiles(Folder).Except(before).Single()
    End Function

    ''' <summary>
    ''' Hands the next visible form whose class is named kind to the handler, from a timer that the
    ''' modal loop of the dialog or message box runs.
    ''' </summary>
    Sub WhenOpen(ByVal kind As String, ByVal handler As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.GetType.Name = kind AndAlso o.Visible)
                               If f Is Nothing Then Return
                               t.Stop()
                               Try
                                   handler(f)
                               Catch ex As Exception
                                   Failure = ex
                                   f.Close()
                               End Try
                           End Sub
        t.Start()
    End Sub

    ''' <summary>An executable, in a folder whose name holds a space, that writes its arguments out.</summary>
    Function WriteApp() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "CaptureD.Tests", Guid.NewGuid.ToString("N") & " app")
        Directory.CreateDirectory(dir)
        Dim app = Path.Combine(dir, "open.sh")
        File.WriteAllText(app, "#!/bin/sh" & vbLf & "echo ""$# $1"" > ""$0.out""" & vbLf)
        Process.Start("chmod", "+x """ & app & """").WaitForExit()
        Return app
    End Function

    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until = Date.Now.AddSeconds(5)
        Do Until condition() OrElse Date.Now > until
            Threading.Thread.Sleep(50)
        Loop
        Return condition()
    End Function

End Module
