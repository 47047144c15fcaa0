<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

''' <summary>
''' Base of the tests: runs the program's own Form_Main, as My.Application starts it, on a fresh
''' data folder (the one beside the test host, where Init_PRG_Data puts it). Message boxes are
''' answered with Dialog_Answer and counted; the bundle question is continued and counted.
''' </summary>
Public MustInherit Class Program_Test
    Implements IDisposable

    Protected Dialog_Count As Integer = 0
    Protected Bundle_Count As Integer = 0
    Protected Dialog_Answer As DialogResult = DialogResult.No
    Private Bundle_Last As Form
    Private WithEvents Dialog_Timer As New Timer With {.Interval = 100}
    Private Site_Listener As Net.Sockets.TcpListener

    Friend ReadOnly Property Forms As Free_Clipboard_Manager.My.MyProject.MyForms
        Get
            Return Free_Clipboard_Manager.My.MyProject.Forms
        End Get
    End Property

    ' Empty data folder, the bundle question answered, the given "key=value" settings, no web site
    Protected Function Start_Main(ParamArray my_Settings() As String) As Form_Main
        Init_PRG_Data(Application.ExecutablePath)
        Delete_Data()
        Config_Save("bundleQuestion", "Y", "", False, False)
        For Each my_Setting As String In my_Settings
            Config_Save(my_Setting.Split("="c)(0), my_Setting.Split("="c)(1), "", False, False)
        Next
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", Closed_Port())
        Return Load_Main()
    End Function

    ' Starts Form_Main again on the same data
    Protected Function Load_Main() As Form_Main
        Close_Forms()
        Dialog_Timer.Start()
        Forms.Form_Main.Show()
        Return Forms.Form_Main
    End Function

    Private Sub Delete_Data()
        For Each my_Name As String In {"clipboard", "favorites"}
            If IO.Directory.Exists(DAT_Path & my_Name) Then IO.Directory.Delete(DAT_Path & my_Name, True)
        Next
        For Each my_Name As String In {"Config.ini", "Clipboard_Commander.ini", "Log.txt"}
            IO.File.Delete(DAT_Path & my_Name)
        Next
    End Sub

    Private Sub Close_Forms()
        Forms.Form_Preview = Nothing
        Forms.Form_ConfigCommander = Nothing
        Forms.Form_Donate = Nothing
        Forms.Form_Main = Nothing
    End Sub

    Private Sub Dialog_Timer_Tick(sender As Object, e As EventArgs) Handles Dialog_Timer.Tick
        For Each my_Form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf my_Form Is Form_Bundle_Q And my_Form.Visible Then
                If my_Form IsNot Bundle_Last Then Bundle_Count += 1
                Bundle_Last = my_Form
                CType(my_Form, Form_Bundle_Q).Button_Continue.PerformClick()
            ElseIf my_Form.Modal Then
                Dialog_Count += 1
                my_Form.DialogResult = Dialog_Answer
            End If
        Next
    End Sub

    ' Serves the given data file (and the named files, from the tests' folder) through the stand-in
    Protected Sub Start_Site(my_DataFile As String, ParamArray my_Files() As String)
        Dim my_Site As String = IO.Path.Combine(IO.Path.GetTempPath(), "fcm_site")
        If IO.Directory.Exists(my_Site) Then IO.Directory.Delete(my_Site, True)
        IO.Directory.CreateDirectory(my_Site)
        IO.File.WriteAllText(IO.Path.Combine(my_Site, PRG_KEY_DataFile), my_DataFile)
        For Each my_File As String In my_Files
            IO.File.WriteAllText(IO.Path.Combine(my_Site, my_File), "update of " & my_File)
        Next
        Site_Listener = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Site_Listener.Start()
        Dim my_Thread As New Threading.Thread(Sub() WebSite.WebSite.Serve(Site_Listener, my_Site))
        my_Thread.IsBackground = True
        my_Thread.Start()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", CType(Site_Listener.LocalEndpoint, Net.IPEndPoint).Port)
    End Sub

    ' A port on this machine where nothing listens
    Protected Function Closed_Port() As Integer
        Dim my_Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        my_Listener.Start()
        Closed_Port = CType(my_Listener.LocalEndpoint, Net.IPEndPoint).Port
        my_Listener.Stop()
    End Function

    ' Pumps the window's messages until the condition holds (False after the bound)
    Protected Function Pump_Until(my_Condition As Func(Of Boolean), Optional my_Seconds As Double = 5) As Boolean
        Dim my_End As Date = Now.AddSeconds(my_Seconds)
        Do Until my_Condition()
            If Now > my_End Then Return False
            my_Pause(0.05)
        Loop
        Return True
    End Function

    ' Raises a control's event as a user's click does (OnClick, OnMouseClick)
    Protected Sub Raise_Event(my_Control As Control, my_Method As String, my_Args As EventArgs)
        GetType(Control).GetMethod(my_Method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(my_Control, {my_Args})
    End Sub

    Protected Function Files_In(my_Folder As String) As String()
        Return IO.Directory.GetFiles(my_Folder)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Dialog_Timer.Stop()
        If Site_Listener IsNot Nothing Then Site_Listener.Stop()
        Close_Forms()
        If DAT_Path <> "" Then Delete_Data()
    End Sub

End Class
