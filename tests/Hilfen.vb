Imports System.Threading

''' <summary>
''' Starts the program's form the way the program does (its default instance, the main form) in a
''' program folder of its own, with the shipped Configuration.cfg and the test's extra lines.
''' </summary>
Module Hilfen

    Function Starten(ParamArray zeilen() As String) As Form_GUI
        Dim verz As String = Path.Combine(Path.GetTempPath(), "lqs_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(verz, "jobs"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Configuration.cfg"), Path.Combine(verz, "Configuration.cfg"))
        File.AppendAllLines(Path.Combine(verz, "Configuration.cfg"), {"QUEUE_SLEEP_TIME | 100"}.Concat(zeilen))
        ' The exe is not in the working folder, so the program takes its folder from this variable.
        Environment.SetEnvironmentVariable("LORRITOR_QUEUINGDIR_2p2", verz)
        Environment.SetEnvironmentVariable("PAMSOLVER_STEP_SECONDS", "0.1")
        Directory.SetCurrentDirectory(verz)
        Dim gui As Form_GUI = PAM_STAMP_Queuing_System.My.MyProject.Forms.Form_GUI
        gui.Show()
        Return gui
    End Function

    ''' <summary>
    ''' A .pre model with its .att: two stages of three states each, the second implicit.
    ''' </summary>
    Function Modell(gui As Form_GUI, name As String) As String
        Dim verz As String = gui.programmverz & "jobs/"
        File.WriteAllText(verz & name & ".pre", "model" & vbCrLf)
        File.WriteAllLines(verz & name & ".att", {"# att", "FIRST_STAGE_ID = 1", "DEF_STAGE(0,0,""Loading"",0)", "STATES_TOTAL_NUMBER = 3",
                                                 "DEF_STAGE(0,0,""Reset"",1)", "CALCULATION_TYPE = IMPLICIT", "STATES_TOTAL_NUMBER = 3", "END"})
        Return verz
    End Function

    Sub Warten(bedingung As Func(Of Boolean), Optional sekunden As Integer = 60)
        Dim ende As Date = Now.AddSeconds(sekunden)
        Do Until bedingung()
            If Now > ende Then Throw New TimeoutException("condition not met in time")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Function Log(gui As Form_GUI) As String
        Return File.ReadAllText(gui.programmverz & "LORRITOR Queuing-System.log")
    End Function

    ''' <summary>
    ''' Stops the queue, waits for its loop to end and drops the form.
    ''' </summary>
    Sub Beenden(gui As Form_GUI)
        If gui.qstatus Then gui.Button_Queuestop.PerformClick()
        If Not gui.Button_Queuestart.Enabled Then Warten(Function() gui.Label_Status.Text = "Queue inactive")
        gui.Dispose()
    End Sub
End Module
