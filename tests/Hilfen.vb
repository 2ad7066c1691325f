Imports System.Threading

''' <summary>
''' Starts the program's form the way the program does (its default instance, the main form) in a
''' program folder of its own, with the shipped Configuration.cfg and the test's extra lines.
''' </summary>
Module Hilfen
    Private letzte As Form_GUI

    Function Starten(ParamArray zeilen() As String) As Form_GUI
        ' A test that failed left its form behind.
        If letzte IsNot Nothing AndAlso Not letzte.IsDisposed Then Beenden(letzte)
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
        letzte = gui
        Return gui
    End Function

    ''' <summary>
    ''' A .pre model with its .att: two stages of three states each, the second implicit.
    ''' </summary>
    Function Modell(gui As Form_GUI, name As String) As String
        Dim verz As String = gui.programmverz & "jobs\"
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
    ''' Runs the action with a recorder first on PATH in place of the program, and gives back the
    ''' arguments that the program was handed.
    ''' </summary>
    Function Aufzeichnen(programm As String, aktion As Action) As String
        Dim verz As String = Path.Combine(Path.GetTempPath(), "lqs_" & Guid.NewGuid().ToString("N"))
        Dim pfad As String = Environment.GetEnvironmentVariable("PATH")
        Directory.CreateDirectory(verz)
        File.WriteAllText(Path.Combine(verz, programm), "#!/bin/sh" & vbLf & "printf '%s' ""$*"" > """ & verz & "/x"" && mv """ & verz & "/x"" """ & verz & "/aufgezeichnet""" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & Path.Combine(verz, programm) & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", verz & ":" & pfad)
        Try
            aktion()
            Warten(Function() File.Exists(verz & "/aufgezeichnet"), 10)
        Finally
            Environment.SetEnvironmentVariable("PATH", pfad)
        End Try
        Return File.ReadAllText(verz & "/aufgezeichnet")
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

Module Dialoge
    ''' <summary>
    ''' Answers the next dialog that opens over the form (message, input or file dialog): a timer on
    ''' the UI thread finds it, types text into its input field if given, then presses OK/Open, or
    ''' Cancel. The list collects the captions of the dialogs answered.
    ''' </summary>
    Function Beantworten(Optional text As String = Nothing, Optional abbrechen As Boolean = False) As List(Of String)
        Dim gesehen As New List(Of String)
        Dim uhr As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler uhr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If Not TypeOf f Is Form_GUI AndAlso f.Visible Then
                                         uhr.Stop()
                                         gesehen.Add(f.Text)
                                         If text IsNot Nothing Then
                                             f.Controls.OfType(Of Control).First(Function(c) TypeOf c Is TextBox OrElse (c.GetType() Is GetType(ComboBox) AndAlso c.Text = "")).Text = text
                                         End If
                                         CType(If(abbrechen, f.CancelButton, f.AcceptButton), Button).PerformClick()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        uhr.Start()
        Return gesehen
    End Function

    ''' <summary>
    ''' Picks a model with the + button, through the file dialog.
    ''' </summary>
    Sub Waehlen(gui As Form_GUI, datei As String)
        Beantworten(datei)
        gui.Button_Pickpre.PerformClick()
    End Sub
End Module
