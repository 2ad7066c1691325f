''' <summary>
''' Tests of how the main form builds jobs, edits them and queues them. Each test starts its own
''' form in a fresh temporary program folder through Starten and closes it with Beenden. Waehlen or
''' a direct read_input_file call turns a model or input file into a Job, and the assertions compare
''' that Job, the files Apply writes and the order of the waiting list with fixed expected values.
''' Every Beantworten call is made before the click that opens a modal dialog, because the click
''' blocks until the timer on the UI thread answers that dialog.
''' </summary>
Public Class JobTests

    Private Const OPT_INP As String = "# opt" & vbCrLf &
        "host1.task = Forming run" & vbCrLf & "SOLVER_TYPE|DMP|PROC_COUNT|4|SOLVER_PRECISION|DOUBLE|" & vbCrLf & "host1.definition|old||x" & vbCrLf &
        "host2.task = Optimizer" & vbCrLf & "SOLVER_TYPE|MONO|iterations.max_count = 7" & vbCrLf & "host2.definition Optimizer|old||x" & vbCrLf

    <Fact>
    Public Sub Waehlen_unter_Mono_liest_die_att_Datei()
        Dim gui As Form_GUI = Starten()
        Dim verz As String = Modell(gui, "modell")
        ' The path is handed over with forward slashes, and the next assertion expects filepath
        ' back in backslash form.
        Waehlen(gui, Replace(verz, "\", "/") & "modell.pre")

        Dim job As Job = gui.job_in_definition
        Assert.Equal({"modell.pre", Replace(verz, "/", "\"), "AUTOSTAMP"}, {job.filename, job.filepath, job.project_type})
        Assert.Equal("Based on att-file", gui.lblPrefile.Text)
        Assert.Equal(2, gui.ListBox_Job.Items.Count)
        ' The expected stagename is the whole argument text of DEF_STAGE, with its quotes and
        ' commas.
        Assert.Equal({"0,0,""Loading"",0", "0,0,""Reset"",1"}, {job.stage(1).stagename, job.stage(2).stagename})
        ' The ids count up from FIRST_STAGE_ID = 1, one per DEF_STAGE line.
        Assert.Equal({1, 2}, {job.stage(1).stage_id, job.stage(2).stage_id})
        Assert.Equal({False, True}, {job.stage(1).is_implicit, job.stage(2).is_implicit})
        ' The expected precision follows CALCULATION_TYPE: SP for the stage without it and DP for
        ' the implicit one.
        Assert.Equal({"SP", "DP"}, {job.stage(1).precision, job.stage(2).precision})
        Assert.Equal(3, job.stage(2).nr_states)

        ' Batch form: the solver on the DEF_SOLVER line, further stages as DEF_STAGE_CONT.
        File.WriteAllText(verz & "batch.pre", "model")
        ' This is the batch spelling: the solver comes from DEF_SOLVER, the state count from
        ' STATES_:_TOTAL_NUMBER, and the second stage is a DEF_STAGE_CONT line. FIRST_STAGE_ID 5
        ' makes the ids 5 and 6.
        File.WriteAllLines(verz & "batch.att", {"# att", "DEF_SOLVER = FORM", "FIRST_STAGE_ID = 5", "DEF_STAGE(0, 0, ""Loading"", 0)", "STATES_:_TOTAL_NUMBER = 4",
                                                "DEF_STAGE_CONT(0, 0, "" "", 1) = ""Reset""", "CALCULATION_TYPE = IMPLICIT", "STATES_:_TOTAL_NUMBER = 6"})
        Waehlen(gui, verz & "batch.pre")
        job = gui.job_in_definition
        Assert.Equal({"FORM", "5", "2"}, {job.project_type, job.nr_first_stage.ToString(), job.nr_stages.ToString()})
        Assert.Equal({5, 6}, {job.stage(1).stage_id, job.stage(2).stage_id})
        Assert.Equal({4, 6}, {job.stage(1).nr_states, job.stage(2).nr_states})
        Assert.Equal({False, True}, {job.stage(1).is_implicit, job.stage(2).is_implicit})
        ' Without FIRST_STAGE_ID the stages count from 0.
        File.WriteAllLines(verz & "ohne_id.att", {"# att", "DEF_STAGE(0,0,""A"",0)", "DEF_STAGE(0,0,""B"",1)"})
        ' Only ohne_id.att exists, yet the .pre name is passed, so the stages are expected to come
        ' from the .att file with the same base name.
        Dim ohne_id As Job = gui.read_input_file(verz, "ohne_id.pre")
        Assert.Equal({0, 1}, {ohne_id.stage(1).stage_id, ohne_id.stage(2).stage_id})
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub read_input_file_pc_opt_inp_und_Platzhalter()
        Dim gui As Form_GUI = Starten()
        Dim verz As String = gui.programmverz & "jobs\"
        ' MSTAGE / 2 announces two stages, each given by a STAGE / line whose first number is the
        ' id and by the NAME line that follows it.
        File.WriteAllLines(verz & "crash.pc", {"# pc", "MSTAGE / 2", "STAGE / 10 1200 40", "NAME PRESTRESS RUN", "STAGE / 20", "NAME CRASH", "PLY   /        2", "PLY   /        1       9"})
        File.WriteAllText(verz & "opti.opt_inp", OPT_INP)

        Waehlen(gui, verz & "crash.pc")
        Dim crash As Job = gui.job_in_definition
        Assert.Equal("CRASH", crash.project_type)
        Assert.Equal(2, crash.nr_stages)
        Assert.Equal({"PRESTRESS RUN", "CRASH"}, {crash.stage(1).stagename, crash.stage(2).stagename})
        Assert.Equal({10, 20}, {crash.stage(1).stage_id, crash.stage(2).stage_id})
        Assert.Equal(" -lic DIST ", crash.optional_arguments)

        Dim opti As Job = gui.read_input_file(verz, "opti.opt_inp")
        Assert.Equal("OPT", opti.project_type)
        Assert.Equal(7, opti.max_iterations)
        Assert.Equal({"Forming run", "DMP", "DP", "4"}, {opti.stage(1).stagename, opti.stage(1).solvertype, opti.stage(1).precision, opti.stage(1).cores.ToString()})
        Assert.Equal({"Optimizer", "MONO", "1"}, {opti.stage(2).stagename, opti.stage(2).solvertype, opti.stage(2).cores.ToString()})

        ' Neither fehlt.pre nor its .att exists, so the test expects a default job with one stage
        ' named "unknown stage" in DP.
        Dim fehlt As Job = gui.read_input_file(verz, "fehlt.pre")
        Assert.Equal({"AUTOSTAMP", "unknown stage", "DP"}, {fehlt.project_type, fehlt.stage(1).stagename, fehlt.stage(1).precision})
        Assert.Equal(1, fehlt.nr_stages)
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub Optionale_Argumente_und_Verwerfen()
        Dim gui As Form_GUI = Starten()
        Waehlen(gui, Modell(gui, "modell") & "modell.pre")
        Dim job As Job = gui.job_in_definition

        Beantworten("-v 2")
        gui.Button_opt_args.PerformClick()
        Assert.Equal("-v 2", job.optional_arguments)
        ' With abbrechen the dialog's Cancel button is pressed, and the value typed before ("-v
        ' 2") must remain.
        Beantworten("-x", abbrechen:=True)
        gui.Button_opt_args.PerformClick()
        Assert.Equal("-v 2", job.optional_arguments)

        gui.Button_RemPre.PerformClick()
        Assert.Null(gui.job_in_definition)
        Assert.Equal(0, gui.ListBox_Job.Items.Count)
        Assert.Equal({"", Drawing.Color.Transparent.ToArgb()}, {gui.lblPrefile.Text, gui.lblPrefile.BackColor.ToArgb()})
        ' No answering timer is armed here, so the test would hang if this click opened a dialog
        ' while no job is being defined.
        gui.Button_opt_args.PerformClick()
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub Stufenparameter_und_ihre_Grenzen()
        ' These limits join the shipped configuration: 4 cores and 3 licenses.
        Dim gui As Form_GUI = Starten("NUMBER_OF_CORES | 4", "NUMBER_OF_LICENSES | 3")
        Dim verz As String = gui.programmverz & "jobs\"
        File.WriteAllText(verz & "opti.opt_inp", OPT_INP)
        Waehlen(gui, verz & "opti.opt_inp")
        Dim opti As Job = gui.job_in_definition
        gui.ListBox_Job.SetSelected(1, True)
        ' Each solver or precision click is expected to raise one dialog captioned "LORRITOR
        ' Queuing-System", and the assertion at the end checks all three captions.
        Dim gesehen As List(Of String) = Beantworten()
        gui.Button_SMP.PerformClick()
        Assert.Equal({"SMP", "MONO"}, {opti.stage(1).solvertype, opti.stage(2).solvertype})
        Dim gesehen_dmp As List(Of String) = Beantworten()
        gui.Button_DMP.PerformClick()
        Assert.Equal({"DMP", "MONO"}, {opti.stage(1).solvertype, opti.stage(2).solvertype})

        Waehlen(gui, Modell(gui, "modell") & "modell.pre")
        Dim pre As Job = gui.job_in_definition
        gui.ListBox_Job.SetSelected(1, True)
        Dim gesehen_sp As List(Of String) = Beantworten()
        gui.Button_SP.PerformClick()
        Assert.Equal({"SP", "DP"}, {pre.stage(1).precision, pre.stage(2).precision})
        Assert.Equal({"LORRITOR Queuing-System", "LORRITOR Queuing-System", "LORRITOR Queuing-System"}, gesehen.Concat(gesehen_dmp).Concat(gesehen_sp))

        ' Starting from 1 core, four clicks would reach 5. The expected 3 is the lower of the two
        ' limits set in Starten.
        For i As Integer = 1 To 4
            gui.Button_Plus.PerformClick()
        Next
        Assert.Equal(3, pre.stage(1).cores)
        ' Four clicks down from any count of 4 or less would go below 1, and the expected floor is
        ' 1.
        For i As Integer = 1 To 4
            gui.Button_Minus.PerformClick()
        Next
        Assert.Equal(1, pre.stage(2).cores)
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub Uebernehmen_schreibt_cfg_und_opt_inp_und_reiht_ein()
        Dim gui As Form_GUI = Starten()
        Dim verz As String = Modell(gui, "modell")
        File.WriteAllText(verz & "opti.opt_inp", OPT_INP)
        Waehlen(gui, verz & "modell.pre")
        ' Apply is expected to write one cfg line per stage, using the stage name with -sp or -dp
        ' from its precision, and to clear job_in_definition.
        gui.Button_Apply.PerformClick()
        Assert.Equal({"stagename 0,0,""Loading"",0: -nt 1 -np 1 -sp", "stagename 0,0,""Reset"",1: -nt 1 -np 1 -dp"}, File.ReadAllLines(verz & "modell.cfg"))
        Assert.Null(gui.job_in_definition)

        Waehlen(gui, verz & "opti.opt_inp")
        gui.Button_Apply.PerformClick()
        Dim zeilen() As String = File.ReadAllLines(verz & "opti.opt_inp")
        Dim host As String = Net.Dns.GetHostName()
        ' The host name takes the place of "old", and SYSTEM, SOLVER_CLASS, LAUNCH_SCRIPT and
        ' LAUNCH_MODE fields are inserted around the existing solver fields.
        Assert.Equal("host1.definition|" & host & "||SYSTEM|WINDOWS64|SOLVER_CLASS|PAMSTAMP|SOLVER_TYPE|DMP|PROC_COUNT|4|SOLVER_PRECISION|DOUBLE|LAUNCH_SCRIPT|pamsolver|LAUNCH_MODE|DIRECT", zeilen(3))
        Assert.Equal("host2.definition Optimizer|" & host & "||SYSTEM|WINDOWS64|SOLVER_CLASS|OPTIMIZER|SOLVER_TYPE|MONO|PROC_COUNT|1|LAUNCH_SCRIPT|pamsolver|LAUNCH_MODE|DIRECT", zeilen(6))

        File.WriteAllText(verz & "ohne.pre", "model")
        Waehlen(gui, verz & "ohne.pre")
        Assert.Equal("No *.att file found.", gui.lblPrefile.Text)
        ' With this option the job just applied goes to the front of the queue, so "ohne.pre" is
        ' expected ahead of the two jobs queued before it.
        gui.RadioButton_oben.Checked = True
        gui.Button_Apply.PerformClick()
        ' Without an .att file, the test expects three generic stage lines, one per analysis type,
        ' all in DP.
        Assert.Equal({"stageanalysistype old_implicit: -nt 1 -np 1 -dp", "stageanalysistype implicit: -nt 1 -np 1 -dp", "stageanalysistype explicit: -nt 1 -np 1 -dp"}, File.ReadAllLines(verz & "ohne.cfg"))
        Assert.Equal({"ohne.pre", "modell.pre", "opti.opt_inp"}, gui.list_of_waiting_jobs.Select(Function(j) j.filename))
        Assert.Equal(5, gui.ListBox_Joblist.Items.Count)
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub Hoch_Runter_und_Loeschen_bewegen_ganze_Jobs()
        Dim gui As Form_GUI = Starten()
        Dim verz As String = Modell(gui, "a")
        Modell(gui, "c")
        For Each name As String In {"a.pre", "b.pre", "c.pre"}
            guijob_auslesen("1", name, verz, gui, "", "DMP")
        Next
        ' This gives the queue order as the first letters of the file names, for example "a b c"
        ' after the loop.
        Dim reihe = Function() String.Join(" ", gui.list_of_waiting_jobs.Select(Function(j) Left(j.filename, 1)))

        ' Row 3 is expected to belong to job c. Moving it up turns "a b c" into "a c b", and the
        ' selection follows the job to row 2.
        gui.ListBox_Joblist.SetSelected(3, True)
        gui.Button_Up.PerformClick()
        Assert.Equal("a c b", reihe())
        Assert.Equal(2, gui.ListBox_Joblist.SelectedIndex)
        gui.ListBox_Joblist.ClearSelected()
        ' Row 0 is job a. Moving it down past the whole job c gives "c a b".
        gui.ListBox_Joblist.SetSelected(0, True)
        gui.Button_Down.PerformClick()
        Assert.Equal("c a b", reihe())
        Assert.Equal(2, gui.ListBox_Joblist.SelectedIndex)
        gui.ListBox_Joblist.ClearSelected()
        ' After the move, row 3 is job a again, so deleting it leaves "c b" and 3 rows.
        gui.ListBox_Joblist.SetSelected(3, True)
        gui.Button_Delete.PerformClick()
        Assert.Equal("c b", reihe())
        Assert.Equal(3, gui.ListBox_Joblist.Items.Count)
        Beenden(gui)
    End Sub

    <Fact>
    Public Sub Skript_fuer_Windows_und_Linux_in_Listenreihenfolge()
        Dim gui As Form_GUI = Starten("LINUX_FOLDER_EQUIVALENCES | " & Path.GetTempPath() & " | /cluster/")
        Dim verz As String = Modell(gui, "stufen")
        File.WriteAllLines(verz & "crash.pc", {"# pc", "ANALYSIS EXPLICIT", "TITLE / Crash run"})
        guijob_auslesen("1", "stufen.pre", verz, gui, "", "DMP")
        guijob_auslesen("1", "crash.pc", verz, gui, "-v", "DMP")
        ' LINUX_FOLDER_EQUIVALENCES maps the temp-path prefix to /cluster/, and the backslashes
        ' become slashes. For example, a folder like C:\Temp\lqs_x\jobs\ is written as
        ' /cluster/lqs_x/jobs/.
        Dim linux As String = "cd """ & Replace(Replace(verz, Path.GetTempPath(), "/cluster/"), "\", "/") & """"

        gui.Button_Skript.PerformClick()
        ' Each job gets its own cd /D line. The job with a cfg is called with -cfg and an empty
        ' argument gap, which gives the double space. The .pc job gets its "-v" followed by its
        ' stage's -nt, -np and precision flags.
        Assert.Equal({"@echo off", "cd /D """ & verz & """", "call ""pamsolver""  -cfg ""stufen.cfg"" ""stufen.pre"" > ""stufen.out""",
                      "cd /D """ & verz & """", "call ""pamsolver"" -v -nt 1 -np 1 -sp ""crash.pc"" > ""crash.out"""}, File.ReadAllLines("LORRITOR_Queuing-System_jobs.cmd"))
        Assert.True(gui.RadioButton_Linux.Enabled)
        gui.RadioButton_Linux.Checked = True
        gui.Button_Skript.PerformClick()
        ' The Linux script has a shebang, LF line ends, no "call", and the same per-job cd line
        ' with the mapped folder.
        Assert.Equal("#!/bin/sh" & vbLf & linux & vbLf & "pamsolver  -cfg ""stufen.cfg"" ""stufen.pre"" > ""stufen.out""" & vbLf &
                     linux & vbLf & "pamsolver -v -nt 1 -np 1 -sp ""crash.pc"" > ""crash.out""" & vbLf, File.ReadAllText("LORRITOR_Queuing-System_jobs.sh"))
        Assert.Contains(">>> Script '.\LORRITOR_Queuing-System_jobs.sh' created", Log(gui))
        Beenden(gui)
    End Sub
End Class
