Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once for all tests, as a user starts it: in a working directory of its
''' own holding its INI file and a port named COM3, with Form1 shown as the main form.
''' </summary>
Friend Module TestProgram
    Public ReadOnly WorkDir As String = Path.Combine(Path.GetTempPath(), "ValsaRen.Tests." & Process.GetCurrentProcess().Id)
    Private s_started As Boolean

    Public ReadOnly Property IniPath As String
        Get
            Return Path.Combine(WorkDir, Form1.C_INI_FILE_PATH)
        End Get
    End Property

    ''' <summary>The main form; only to be touched on the UI thread, through Ui.Run.</summary>
    Public ReadOnly Property Main As Form1
        Get
            Start()
            Return g_frmForm1
        End Get
    End Property

    Public Sub Start()
        If s_started Then Return
        s_started = True
        Directory.CreateDirectory(WorkDir)
        Environment.CurrentDirectory = WorkDir
        File.WriteAllText(Path.Combine(WorkDir, "COM3"), "")
        File.WriteAllText(IniPath, "[COM]" & vbCrLf & "Port=COM3" & vbCrLf & "[SETTING]" & vbCrLf & "MaxChannel=4" & vbCrLf & "DebugLevel=1" & vbCrLf)
        Ui.Run(Sub() Global.ValsaRen.My.MyProject.Forms.Form1.Show())
    End Sub
End Module
