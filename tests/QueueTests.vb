''' <summary>
''' These tests drive the queue GUI end to end. Each one opens a Form_GUI with Starten, sometimes
''' passing configuration lines. It creates model files with Modell, queues them with
''' guijob_auslesen and presses buttons or menu items through PerformClick. It then polls with
''' Warten until the log, the job lists or the labels reach the expected state, and closes the form
''' with Beenden. PAMSOLVER_STEP_SECONDS is set for the whole process and never reset, so a value
''' set by one test carries over to any test that runs after it in the same process.
''' </summary>
Public Class QueueTests

    <Fact>
    Public Sub Start_liest_Konfiguration_und_schreibt_Log_Doku_und_Batch()
        Dim gui As Form_GUI = Starten("NUMBER_OF_CORES | 6", "GUI_BATCH_DIRECTORY | jobs")
        ' With only these two lines configured, the values below are the expected defaults and
        ' derived files.
        Assert.Equal(6, gui.number_of_cores)
        Assert.Equal("pamsolver", gui.solver_stamp_nor)
        Assert.StartsWith("#####", Log(gui))
        Assert.Contains("Documentation", File.ReadAllText(gui.programmverz & "Show documentation.cmd"))
        ' The batch file goes into the jobs folder named by GUI_BATCH_DIRECTORY and refers to
        ' queuestart.txt.
        Assert.Contains("queuestart.txt", File.ReadAllText(gui.programmverz & "jobs/lorritor_queue_from_gui.bat"))
        ' With six cores configured, no control named Label_Job17 is expected, so FindControl
        ' gives -1.
        Assert.Equal(-1, FindControl("Label_Job17", gui))
        Assert.Equal("Queue inactive", gui.Label_Status.Text)
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub Zwei_Jobs_die_zusammen_nicht_passen_laufen_nacheinander()
        Dim gui As Form_GUI = Starten()
        Dim verz As String = Modell(gui, "erster")
        Modell(gui, "zweiter")
        Modell(gui, "dritter")
        ' All three jobs ask for "2", and under the default configuration they cannot run
        ' together. Hence one job runs, two wait and threads is 2.
        guijob_auslesen("2", "erster.pre", verz, gui, "", "DMP")
        guijob_auslesen("2", "zweiter.pre", verz, gui, "", "DMP")
        guijob_auslesen("2", "dritter.pre", verz, gui, "", "DMP")

        gui.Button_Queuestart.PerformClick()
        Warten(Function() gui.list_of_running_jobs.Count = 1)
        Assert.Equal(2, gui.list_of_waiting_jobs.Count)
        Assert.Equal(2, gui.threads)
        ' current_jobs.xml must list both the running job and the waiting ones.
        Warten(Function() File.Exists(gui.programmverz & "current_jobs.xml") AndAlso File.ReadAllText(gui.programmverz & "current_jobs.xml").Contains("zweiter.pre"))
        Assert.Contains("erster.pre", File.ReadAllText(gui.programmverz & "current_jobs.xml"))

        ' Jobs start in queue order, so zweiter.pre runs only after erster.pre has finished.
        Warten(Function() gui.list_of_running_jobs.Count = 1 AndAlso gui.list_of_running_jobs(0).filename = "zweiter.pre")
        Assert.Contains("Name:      erster.pre", Log(gui))

        ' After Stop Queue the running job ends, the third no longer starts and the loop ends.
        gui.Button_Queuestop.PerformClick()
        Warten(Function() gui.Label_Status.Text = "Queue inactive")
        Assert.Contains("Name:      zweiter.pre", Log(gui))
        ' Split gives one part more than there are matches, so subtracting 1 counts the
        ' terminations: erster.pre and zweiter.pre.
        Assert.Equal(2, Split(Log(gui), "Status:    NORMAL TERMINATION").Length - 1)
        Assert.Equal(0, gui.threads)
        Assert.Equal("dritter.pre", gui.list_of_waiting_jobs.Single().filename)
        Assert.Contains(">>> Queue stopped", Log(gui))
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub STOP_im_Platz_beendet_die_Simulation_vorzeitig()
        Dim gui As Form_GUI = Starten()
        ' A one-second step keeps the job running long enough to be stopped in the middle.
        Environment.SetEnvironmentVariable("PAMSOLVER_STEP_SECONDS", "1")
        guijob_auslesen("1", "lang.pre", Modell(gui, "lang"), gui, "", "DMP")

        gui.Button_Queuestart.PerformClick()
        Warten(Function() gui.Button_Job1.Enabled)
        Assert.StartsWith(gui.programmverz & "jobs\lang.pre", gui.Label_Job1.Text)
        ' Clicking the job button asks the running job to stop. The wait below uses a larger limit
        ' because the step is slow.
        gui.Button_Job1.PerformClick()
        Warten(Function() gui.list_of_running_jobs.Count = 0, 20)
        Assert.Contains("Status:    ABNORMAL TERMINATION: stopped by user", Log(gui))
        Assert.False(gui.Button_Job1.Enabled)

        ' The request is taken away once acted on: the next job from the same folder runs to its end.
        Environment.SetEnvironmentVariable("PAMSOLVER_STEP_SECONDS", "0.1")
        guijob_auslesen("1", "alpha.pre", Modell(gui, "alpha"), gui, "", "DMP")
        Warten(Function() Log(gui).Contains("Name:      alpha.pre"))
        Assert.Contains("Status:    NORMAL TERMINATION", Log(gui))
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub OUT_gibt_die_out_Datei_des_laufenden_Jobs_an_notepad()
        Dim gui As Form_GUI = Starten()
        Environment.SetEnvironmentVariable("PAMSOLVER_STEP_SECONDS", "1")
        guijob_auslesen("1", "lang.pre", Modell(gui, "lang"), gui, "", "DMP")

        gui.Button_Queuestart.PerformClick()
        Warten(Function() gui.Button_Out1.Enabled)
        ' Aufzeichnen returns the argument the click hands to notepad.exe: the .out file next to
        ' the running job in the jobs folder.
        Assert.Equal(gui.programmverz & "jobs\lang.out", Aufzeichnen("notepad.exe", Sub() gui.Button_Out1.PerformClick()))
        ' This stops the long job before the form is closed.
        gui.Button_Job1.PerformClick()
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub LOG_gibt_die_Logdatei_an_notepad()
        Dim gui As Form_GUI = Starten()
        Assert.Equal(gui.programmverz & "\LORRITOR Queuing-System.log", Aufzeichnen("notepad.exe", Sub() gui.Button_LOG.PerformClick()))
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub Documentation_gibt_das_Skript_an_cmd_und_das_Programm_laeuft_weiter()
        Dim gui As Form_GUI = Starten()
        ' cmd.exe gets "/c" plus the script path, and the form stays visible afterwards.
        Assert.Equal("/c " & gui.programmverz & "\Show documentation.cmd", Aufzeichnen("cmd.exe", Sub() gui.MenuItem_Doku.PerformClick()))
        Assert.True(gui.Visible)
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub write_jobs_und_read_jobs_geben_dieselben_Jobs_zurueck()
        Dim gui As Form_GUI = Starten()
        Dim verz As String = Modell(gui, "wartet")
        Modell(gui, "laeuft")
        guijob_auslesen("2", "wartet.pre", verz, gui, "-v", "SMP")
        guijob_auslesen("1", "laeuft.pre", verz, gui, "", "DMP")
        ' The job at index 1 is moved to the running list by hand, so both lists hold one job
        ' without the queue ever starting.
        gui.list_of_running_jobs.Add(gui.list_of_waiting_jobs(1))
        gui.list_of_waiting_jobs.RemoveAt(1)

        ' After the lists are written out and cleared, read_jobs must rebuild both of them. The 1
        ' passed here comes back as threads.
        write_jobs(gui, 1)
        gui.list_of_waiting_jobs.Clear()
        gui.list_of_running_jobs.Clear()
        read_jobs(gui)

        Dim wartet As Job = gui.list_of_waiting_jobs.Single()
        Dim laeuft As Job = gui.list_of_running_jobs.Single()
        Assert.Equal(1, gui.threads)
        ' The project type is expected to come back as AUTOSTAMP, and the "-v" argument must
        ' survive the round trip.
        Assert.Equal({"wartet.pre", verz, "AUTOSTAMP", "-v"}, {wartet.filename, wartet.filepath, wartet.project_type, wartet.optional_arguments})
        Assert.Equal(2, wartet.nr_stages)
        Assert.Equal("0,0,""Reset"",1", wartet.stage(2).stagename)
        Assert.Equal({"SMP", "DP", "2", "3", "True"}, {wartet.stage(2).solvertype, wartet.stage(2).precision, wartet.stage(2).cores.ToString(), wartet.stage(2).nr_states.ToString(), wartet.stage(2).is_implicit.ToString()})
        ' Assert.Same checks that each stage's back reference points to the rebuilt job object
        ' itself.
        Assert.Same(wartet, wartet.stage(1).job)
        Assert.Equal("laeuft.pre", laeuft.filename)
        Assert.Equal(2, laeuft.nr_stages)
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub Job_aus_der_GUI_per_queuestart_txt_laeuft()
        Dim gui As Form_GUI = Starten()
        Dim verz As String = Modell(gui, "gui")
        ' A queuestart.txt in the GUI batch folder hands over one job. The queue deletes the file
        ' and runs the job.
        File.WriteAllLines(gui.gui_batch & "queuestart.txt", {"host", "2", verz & "gui.pre", verz & "gui.out", Left(verz, Len(verz) - 1), " ", "", "SMP"})

        gui.Button_Queuestart.PerformClick()
        Warten(Function() Log(gui).Contains("Name:      gui.pre"))
        Assert.False(File.Exists(gui.gui_batch & "queuestart.txt"))
        Assert.Contains(">>> Job '" & verz & "gui.pre' taken over from the GUI", Log(gui))
        Assert.Contains("Status:    NORMAL TERMINATION", Log(gui))
        Assert.Contains("cd /D """ & verz & """", File.ReadAllText(gui.programmverz & "jobs/Jobstart.cmd"))
        ' gui.cfg holds one line per stage. Both lines carry -nt 2 from the "2" in queuestart.txt,
        ' with -sp for stage 1 and -dp for stage 2.
        Assert.Equal({"stagename 0,0,""Loading"",0: -nt 2 -np 1 -sp", "stagename 0,0,""Reset"",1: -nt 2 -np 1 -dp"}, File.ReadAllLines(gui.programmverz & "jobs/gui.cfg"))

        ' Two jobs from one folder run one after the other, even where both would fit.
        guijob_auslesen("1", "eins.pre", Modell(gui, "eins"), gui, "", "DMP")
        guijob_auslesen("1", "zwei.pre", Modell(gui, "zwei"), gui, "", "DMP")
        Warten(Function() Log(gui).Contains("Name:      zwei.pre"))
        ' Three normal terminations: gui.pre, eins.pre and zwei.pre.
        Assert.Equal(3, Split(Log(gui), "Status:    NORMAL TERMINATION").Length - 1)

        ' A job on a network drive runs in a local slot with its files copied there.
        gui.windows_netpath(0) = Left(verz, 2)
        guijob_auslesen("2", "netz.pre", Modell(gui, "netz"), gui, "", "SMP")
        Warten(Function() Log(gui).Contains("Name:      netz.pre"))
        ' The job is expected to start from the local slot folder TMP/01, where its files are
        ' copied.
        Assert.True(File.Exists(gui.programmverz & "TMP/01/Jobstart.cmd"))
        Assert.Equal(4, Split(Log(gui), "Status:    NORMAL TERMINATION").Length - 1)
        Beenden(gui)
    End Sub
End Class
