' The program as the tests drive it: the service stand-in on a loopback port of the tests' own,
' the INI in the working directory, and Form1 with its message boxes.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Harness
    Public Const ServiceUrl As String = "http://localhost:18089/MTS_WebService.asmx"
    Public Terminal, Password As String
    Private started As Boolean

    ''' <summary>Starts the service stand-in once, and writes the INI the program reads.</summary>
    Public Sub StartService()
        If started Then Return
        started = True
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim ini() As String = File.ReadAllLines("WS-Demo.INI")
        Terminal = ini(0)
        Password = ini(1)
        File.Copy("WS-Demo.INI", "C:\WS-Demo.INI", True)
        ' Mono reads application settings from the entry assembly's config, which under the
        ' test host is not this one: the URL setting is given here, as the config would.
        Dim settings As Configuration.ApplicationSettingsBase = GetType(MTS_WebService).Assembly.GetType("WS_Demo.ws_mts.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings("WS_Demo_ws_mts_MTS_WebService") = ServiceUrl
        Call New ServiceStub("WS-Demo.INI").Start("http://localhost:18089/")
        ' A Notepad first on PATH that notes the files it is given in probe/opened.
        Directory.CreateDirectory("probe")
        File.Delete("probe/opened")
        File.WriteAllText("probe/notepad.exe", "#!/bin/sh" & vbLf & "printf '%s\n' ""$1"" >> ""$(dirname ""$0"")/opened""" & vbLf)
        Process.Start("chmod", "+x probe/notepad.exe").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath("probe") & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>The files given to Notepad since the last call, in order of name.</summary>
    Public Function Opened() As String()
        Threading.Thread.Sleep(500)
        If Not File.Exists("probe/opened") Then Return {}
        Dim files() As String = File.ReadAllLines("probe/opened")
        File.Delete("probe/opened")
        Array.Sort(files)
        Return files
    End Function

    ''' <summary>Child process for the missing-INI test: runs Form1 and prints each message box.</summary>
    Public Sub Main()
        Using watch As Timer = WatchMessages(Sub(text) Console.WriteLine(text), Nothing)
            Application.Run(New WS_Demo.Form1)
        End Using
    End Sub

    ''' <summary>A timer on this thread that hands on the text of each open message box and closes it.</summary>
    Public Function WatchMessages(ByVal shown As Action(Of String), ByVal answerDialog As Action(Of Form)) As Timer
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                    Dim text As Reflection.FieldInfo = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    If text IsNot Nothing Then
                        shown(CStr(text.GetValue(box)))
                        box.Close()
                    ElseIf box.Modal AndAlso answerDialog IsNot Nothing Then
                        answerDialog(box)
                    End If
                Next
            End Sub
        timer.Start()
        Return timer
    End Function
End Module

''' <summary>Form1 as the program makes it: loaded, with its fields and buttons reached by name.</summary>
Public Class DemoForm
    Implements IDisposable
    Public ReadOnly Form As WS_Demo.Form1
    Public ReadOnly Messages As New List(Of String)

    Public Sub New()
        StartService()
        Form = New WS_Demo.Form1
        Form.Show()
    End Sub

    Default Public ReadOnly Property Field(ByVal name As String) As Control
        Get
            Return CType(Form.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form), Control)
        End Get
    End Property

    ''' <summary>Clicks the button and returns the message boxes it showed.</summary>
    Public Function Click(ByVal name As String, Optional ByVal answerDialog As Action(Of Form) = Nothing) As List(Of String)
        Messages.Clear()
        Using watch As Timer = WatchMessages(AddressOf Messages.Add, answerDialog)
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Field(name), {EventArgs.Empty})
        End Using
        Return Messages
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub
End Class
