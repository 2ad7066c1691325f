' Event handlers for the main form. The user builds a job as Stage rows in ListBox_Job, edits each
' stage's solver settings, and adds the job to list_of_waiting_jobs. Waiting jobs can be reordered
' or deleted through ListBox_Joblist, run by Queue1, or exported as one batch script. While the
' queue runs, list_of_running_jobs fills sixteen fixed slots, and each slot has a stop button and
' an out-file button. The handlers share job_in_definition, list_of_waiting_jobs,
' list_of_running_jobs and the qstatus flag, and they take a non-empty ListBox_Job to mean that
' job_in_definition holds a job.
Imports System.IO
Imports System.Net

Partial Public Class Form_GUI
    Inherits Form

    Private Sub MenuItem_Close_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem_Close.Click
        ' Form.ActiveForm is whichever form has focus. Closing it here raises Form_GUI_Closed when
        ' that form is this one.
        ActiveForm.Close()
    End Sub

    Private Sub Button_Delete_Click(sender As System.Object, e As System.EventArgs) Handles Button_Delete.Click
        ' Both guards are needed because the code below reads the selected row as a Stage.
        If ListBox_Joblist.SelectedIndex = -1 Then Exit Sub
        If ListBox_Joblist.Items.Count = 0 Then Exit Sub

        Dim index As Integer
        Dim gruppen_index As Integer
        Dim selected_stage As Stage

        ' Each row of ListBox_Joblist is a Stage that points back to its owning job, so one
        ' waiting job covers several rows.
        selected_stage = ListBox_Joblist.Items(ListBox_Joblist.SelectedIndex)

        ' A job is matched on filename and filepath together, so the first waiting job with the
        ' same file in the same folder is the one removed.
        For index = 0 To list_of_waiting_jobs.Count
            If selected_stage.job.filename = list_of_waiting_jobs(index).filename And selected_stage.job.filepath = list_of_waiting_jobs(index).filepath Then
                gruppen_index = index
                Exit For
            End If
        Next index

        ' Removing the job removes all of its stage rows once the list box is rebuilt from
        ' list_of_waiting_jobs.
        list_of_waiting_jobs.RemoveAt(gruppen_index)

        update_ListboxJoblist()

    End Sub

    Private Sub Button_Up_Click(sender As System.Object, e As System.EventArgs) Handles Button_Up.Click
        If ListBox_Joblist.SelectedIndex = -1 Then Exit Sub
        If ListBox_Joblist.Items.Count < 2 Then Exit Sub

        Dim index_list_below As Integer
        Dim z As Integer
        Dim gruppen_index_list_below As Integer
        Dim versatz_list_below As Integer
        Dim vz_index_list_below As Integer
        Dim tempjob As Job
        Dim selected_stage As Stage

        ' The selected row is kept so that the selection can follow the job after the list is
        ' rebuilt.
        vz_index_list_below = ListBox_Joblist.SelectedIndex
        selected_stage = ListBox_Joblist.Items(vz_index_list_below)

        ' This finds the position in list_of_waiting_jobs of the job that owns the selected stage
        ' row, not the row index itself.
        For z = 0 To list_of_waiting_jobs.Count
            If selected_stage.job.filename = list_of_waiting_jobs(z).filename And selected_stage.job.filepath = list_of_waiting_jobs(z).filepath Then
                gruppen_index_list_below = z
                Exit For
            End If
        Next

        ' At the top of the list nothing is swapped, so versatz_list_below stays 0 and
        ' the same row is selected again after the refresh.
        If gruppen_index_list_below = 0 Then GoTo ende
        'Tauschen
        tempjob = list_of_waiting_jobs(gruppen_index_list_below)
        ' The job above moves down into the selected job's slot. The selected job is written into
        ' the upper slot two lines later, which completes the swap.
        list_of_waiting_jobs(gruppen_index_list_below) = list_of_waiting_jobs(gruppen_index_list_below - 1)
        ' After the swap, this slot holds the job that used to sit above, so its stage count is
        ' how many rows the selection moves up. For example, if the upper job had 3 stages, the
        ' selection moves from row 5 to row 2.
        versatz_list_below = list_of_waiting_jobs(gruppen_index_list_below).nr_stages
        list_of_waiting_jobs(gruppen_index_list_below - 1) = tempjob

ende:
        ' The list box is rebuilt in the new job order before the selection is set, because the
        ' old row indices no longer match.
        update_ListboxJoblist()
        'Index wieder setzen
        index_list_below = vz_index_list_below - versatz_list_below
        ' SetSelected(…, True) selects the row and keeps any earlier selection, since the rows are
        ' newly built.
        ListBox_Joblist.SetSelected(index_list_below, True)

    End Sub

    Private Sub Button_Down_Click(sender As System.Object, e As System.EventArgs) Handles Button_Down.Click
        If ListBox_Joblist.SelectedIndex = -1 Then Exit Sub
        If ListBox_Joblist.Items.Count < 2 Then Exit Sub

        Dim index_list_below As Integer
        Dim z As Integer
        Dim gruppen_index_list_below As Integer
        Dim versatz_list_below As Integer
        Dim vz_index_list_below As Integer
        Dim tempjob As Job
        Dim selected_stage As Stage

        ' The row index is kept before rebuilding so the selection can be moved by the swapped
        ' job's stage count.
        vz_index_list_below = ListBox_Joblist.SelectedIndex
        selected_stage = ListBox_Joblist.Items(vz_index_list_below)

        ' This uses the same lookup as Button_Up_Click: the owning job is found by filename and
        ' filepath.
        For z = 0 To list_of_waiting_jobs.Count
            If selected_stage.job.filename = list_of_waiting_jobs(z).filename And selected_stage.job.filepath = list_of_waiting_jobs(z).filepath Then
                gruppen_index_list_below = z
                Exit For
            End If
        Next

        ' At the last job there is nothing to swap with. versatz_list_below stays 0 and the same
        ' row is selected again.
        If gruppen_index_list_below = list_of_waiting_jobs.Count - 1 Then GoTo ende
        'Tauschen
        tempjob = list_of_waiting_jobs(gruppen_index_list_below)
        ' The job below moves up into the selected job's slot, and the selected job takes the
        ' lower slot.
        list_of_waiting_jobs(gruppen_index_list_below) = list_of_waiting_jobs(gruppen_index_list_below + 1)
        ' This slot now holds the former lower job, whose stage count is the downward shift. For
        ' example, row 2 with a 4-stage job below it moves to row 6.
        versatz_list_below = list_of_waiting_jobs(gruppen_index_list_below).nr_stages
        list_of_waiting_jobs(gruppen_index_list_below + 1) = tempjob

ende:
        ' The rebuild must come before the selection, because the new index refers to rows in the
        ' new order.
        update_ListboxJoblist()

        'Index wieder setzen
        index_list_below = vz_index_list_below + versatz_list_below
        ListBox_Joblist.SetSelected(index_list_below, True)

    End Sub

    Protected Sub Button_Queuestart_Click(sender As System.Object, e As System.EventArgs) Handles Button_Queuestart.Click
        ' This is kept separate from Queuestart so the queue can be started without a click event.
        Queuestart()
    End Sub

    Private Sub Queuestart()
        ' Button_Queuestop_Click reads this flag and resets it. Clearing it is how a stop is
        ' requested.
        qstatus = True 'qstatus: true -> QUEUE ACTIVE

        ' Start and the target-system choice stay locked until LDoneHandler enables them again
        ' when the loop ends.
        Button_Queuestart.Enabled = False
        RadioButton_Linux.Enabled = False 'Not queuable to Linux when queue running
        RadioButton_Windows.Enabled = False 'Not queuable to Windows-PC when queue running

        Label_Status.Text = "Queue active"
        Label_Status.BackColor = Color.LimeGreen
        ' The Label_Log line is day, month and hours:minutes before the message, for example
        ' "5.03. | 14:07 >>> Queue started". The same text without the time stamp goes to the log
        ' file.
        Label_Log.Text = Format(Today, "d.MM.") & " | " & Format(TimeOfDay, "HH:mm") & " >>> Queue started"
        logdatei_schreiben(">>> Queue started", Me)

        ' Control passes to Queue1. The GUI returns to the inactive state only through its
        ' LoopComplete event.
        Call Queue1.ChooseThreads(1) 'Call the Queue
    End Sub

    Protected Sub Button_Queuestop_Click(sender As System.Object, e As System.EventArgs) Handles Button_Queuestop.Click
        ' Only the first click while the queue is active has any effect. The GUI shows "stopped"
        ' later, in LDoneHandler.
        If qstatus = True Then
            qstatus = False
            Label_Log.Text = Format(Today, "d.MM.") & " | " & Format(TimeOfDay, "HH:mm") & " >>> Queue will be stopped. Please wait..."
            logdatei_schreiben(">>> Queue will be stopped. Please wait...", Me)
            ' Kill deletes current_jobs.xml in the program folder and raises an error if that file
            ' is missing.
            Kill(programmverz & "\current_jobs.xml")
        End If
    End Sub

    Protected Sub LoopDoneHandler() Handles Queue1.LoopComplete 'Handle Event LoopComplete
        ' LoopComplete can come from Queue1's loop thread. BeginInvoke posts LDoneHandler to the
        ' thread that owns the form, so the controls below are changed only there.
        BeginInvoke(New LDhandler(AddressOf LDoneHandler))
    End Sub

    ''' <summary>
    ''' This undoes the locks set in Queuestart and clears all sixteen running-job slots to the same
    ''' empty state that update_GUI_running_jobs gives unused slots.
    ''' </summary>
    Sub LDoneHandler() 'GUI-Changes loop closed
        RadioButton_Linux.Enabled = True
        RadioButton_Windows.Enabled = True

        Label_Log.Text = Format(Today, "d.MM.") & " | " & Format(TimeOfDay, "HH:mm") & " >>> Queue stopped"
        logdatei_schreiben(">>> Queue stopped", Me)
        Label_Status.Text = "Queue inactive"
        Label_Status.BackColor = Color.Red

        Button_Queuestart.Enabled = True

        ' Each slot has a job label, a result label, a progress bar, a stop button and an out-file
        ' button. All five are reset, and both buttons are disabled because no running job is
        ' behind them.
        Label_Job1.Text = ""
        Label_Res1.Text = ""
        ProgressBar_Job1.Value = 0
        Button_Job1.BackColor = Color.Transparent
        Button_Job1.Enabled = False
        Button_Out1.BackColor = Color.Transparent
        Button_Out1.Enabled = False
        Label_Job2.Text = ""
        Label_Res2.Text = ""
        ProgressBar_Job2.Value = 0
        Button_Job2.BackColor = Color.Transparent
        Button_Job2.Enabled = False
        Button_Out2.BackColor = Color.Transparent
        Button_Out2.Enabled = False

        Label_Job3.Text = ""
        Label_Res3.Text = ""
        ProgressBar_Job3.Value = 0
        Button_Job3.BackColor = Color.Transparent
        Button_Job3.Enabled = False
        Button_Out3.BackColor = Color.Transparent
        Button_Out3.Enabled = False
        Label_Job4.Text = ""
        Label_Res4.Text = ""
        ProgressBar_Job4.Value = 0
        Button_Job4.BackColor = Color.Transparent
        Button_Job4.Enabled = False
        Button_Out4.BackColor = Color.Transparent
        Button_Out4.Enabled = False

        Label_Job5.Text = ""
        Label_Res5.Text = ""
        ProgressBar_Job5.Value = 0
        Button_Job5.BackColor = Color.Transparent
        Button_Job5.Enabled = False
        Button_Out5.BackColor = Color.Transparent
        Button_Out5.Enabled = False
        Label_Job6.Text = ""
        Label_Res6.Text = ""
        ProgressBar_Job6.Value = 0
        Button_Job6.BackColor = Color.Transparent
        Button_Job6.Enabled = False
        Button_Out6.BackColor = Color.Transparent
        Button_Out6.Enabled = False

        Label_Job7.Text = ""
        Label_Res7.Text = ""
        ProgressBar_Job7.Value = 0
        Button_Job7.BackColor = Color.Transparent
        Button_Job7.Enabled = False
        Button_Out7.BackColor = Color.Transparent
        Button_Out7.Enabled = False
        Label_Job8.Text = ""
        Label_Res8.Text = ""
        ProgressBar_Job8.Value = 0
        Button_Job8.BackColor = Color.Transparent
        Button_Job8.Enabled = False
        Button_Out8.BackColor = Color.Transparent
        Button_Out8.Enabled = False

        Label_Job9.Text = ""
        Label_Res9.Text = ""
        ProgressBar_Job9.Value = 0
        Button_Job9.BackColor = Color.Transparent
        Button_Job9.Enabled = False
        Button_Out9.BackColor = Color.Transparent
        Button_Out9.Enabled = False
        Label_Job10.Text = ""
        Label_Res10.Text = ""
        ProgressBar_Job10.Value = 0
        Button_Job10.BackColor = Color.Transparent
        Button_Job10.Enabled = False
        Button_Out10.BackColor = Color.Transparent
        Button_Out10.Enabled = False

        Label_Job11.Text = ""
        Label_Res11.Text = ""
        ProgressBar_Job11.Value = 0
        Button_Job11.BackColor = Color.Transparent
        Button_Job11.Enabled = False
        Button_Out11.BackColor = Color.Transparent
        Button_Out11.Enabled = False
        Label_Job12.Text = ""
        Label_Res12.Text = ""
        ProgressBar_Job12.Value = 0
        Button_Job12.BackColor = Color.Transparent
        Button_Job12.Enabled = False
        Button_Out12.BackColor = Color.Transparent
        Button_Out12.Enabled = False

        Label_Job13.Text = ""
        Label_Res13.Text = ""
        ProgressBar_Job13.Value = 0
        Button_Job13.BackColor = Color.Transparent
        Button_Job13.Enabled = False
        Button_Out13.BackColor = Color.Transparent
        Button_Out13.Enabled = False
        Label_Job14.Text = ""
        Label_Res14.Text = ""
        ProgressBar_Job14.Value = 0
        Button_Job14.BackColor = Color.Transparent
        Button_Job14.Enabled = False
        Button_Out14.BackColor = Color.Transparent
        Button_Out14.Enabled = False

        Label_Job15.Text = ""
        Label_Res15.Text = ""
        ProgressBar_Job15.Value = 0
        Button_Job15.BackColor = Color.Transparent
        Button_Job15.Enabled = False
        Button_Out15.BackColor = Color.Transparent
        Button_Out15.Enabled = False
        Label_Job16.Text = ""
        Label_Res16.Text = ""
        ProgressBar_Job16.Value = 0
        Button_Job16.BackColor = Color.Transparent
        Button_Job16.Enabled = False
        Button_Out16.BackColor = Color.Transparent
        Button_Out16.Enabled = False
    End Sub

    Private Sub Form_GUI_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' LoopThread is Nothing when the queue was never started, so Abort is called only on a
        ' thread that exists.
        If Queue1.LoopThread Is Nothing Then
        Else
            Queue1.LoopThread.Abort() 'Stop Loop
        End If
        ' Application.Exit ends the message loops of all forms, not just this one.
        Application.Exit()
    End Sub

    Private Sub MenuItem_Mail_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem_Mail.Click
        ' This only flips the check mark. Other code decides what a checked mail item means.
        If MenuItem_Mail.Checked = False Then
            MenuItem_Mail.Checked = True
        Else
            MenuItem_Mail.Checked = False
        End If
    End Sub

    Private Sub Button_Apply_Click(sender As System.Object, e As System.EventArgs) Handles Button_Apply.Click
        ' The guard uses ListBox_Job rather than job_in_definition to decide that there is a job
        ' to add.
        If ListBox_Job.Items.Count > 0 Then
            'give written computing time
            write_cfg(job_in_definition)

            'Add job to list_of_waiting_jobs
            If RadioButton_unten.Checked = False And list_of_waiting_jobs.Count > 0 Then
                list_of_waiting_jobs.Insert(0, job_in_definition)
            Else
                list_of_waiting_jobs.Add(job_in_definition)
            End If

            'Clear GUI
            job_in_definition = Nothing
            ' job_in_definition is released and the stage list cleared, so the job now exists only
            ' in list_of_waiting_jobs.
            ListBox_Job.Items.Clear()

            update_ListboxJoblist()

            ' The next job is added at the end unless the user picks otherwise.
            RadioButton_unten.Checked = True
            lblPrefile.Text = ""
            lblPrefile.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Drops the picked model the way Button_Apply_Click clears the job area after adding.
    ''' </summary>
    Private Sub Button_RemPre_Click(sender As System.Object, e As System.EventArgs) Handles Button_RemPre.Click
        ' Nothing is written and list_of_waiting_jobs is left as it was.
        job_in_definition = Nothing
        ListBox_Job.Items.Clear()
        lblPrefile.Text = ""
        lblPrefile.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' InputBox gives "" on Cancel, which leaves the optional arguments as they were.
    ''' </summary>
    Private Sub Button_opt_args_Click(sender As System.Object, e As System.EventArgs) Handles Button_opt_args.Click
        ' job_in_definition is read below, so the empty-list guard comes first.
        If ListBox_Job.Items.Count = 0 Then Exit Sub
        Dim eingabe As String

        eingabe = InputBox("Optional arguments for '" & job_in_definition.filename & "':", "LORRITOR Queuing-System", job_in_definition.optional_arguments)
        ' Because "" means Cancel, an empty entry cannot clear arguments that are already set.
        If eingabe <> "" Then job_in_definition.optional_arguments = eingabe
        ' Refresh redraws the stage rows so the changed arguments show.
        ListBox_Job.Refresh()
    End Sub

    ''' <summary>
    ''' Writes the waiting jobs, in list order, into one script in windows_exportdir that runs them one
    ''' after the other: a .cmd for Windows, or a shell script for Linux with the Linux solver aliases
    ''' and the folders moved from folder_quiv_win to folder_quiv_linux.
    ''' </summary>
    Private Sub Button_Skript_Click(sender As System.Object, e As System.EventArgs) Handles Button_Skript.Click
        ' With no waiting jobs, no script file is created or overwritten.
        If list_of_waiting_jobs.Count = 0 Then Exit Sub
        Dim skript As String
        Dim ordner As String
        Dim Job As Job
        Dim Datei As IO.StreamWriter

        skript = windows_exportdir
        ' The script name is appended to the export folder, so a missing trailing backslash is
        ' added first.
        If Microsoft.VisualBasic.Strings.Right(skript, 1) <> "\" Then skript = skript & "\"

        If RadioButton_Linux.Checked Then
            skript = skript & "LORRITOR_Queuing-System_jobs.sh"
            ' StreamWriter(path) replaces an existing script of the same name.
            Datei = New IO.StreamWriter(skript)
            ' Line endings follow the target: LF for the shell script and CR+LF for cmd.
            Datei.NewLine = vbLf
            Datei.WriteLine("#!/bin/sh")
        Else
            skript = skript & "LORRITOR_Queuing-System_jobs.cmd"
            Datei = New IO.StreamWriter(skript)
            Datei.NewLine = vbCrLf
            Datei.WriteLine("@echo off")
        End If

        For Each Job In list_of_waiting_jobs
            If RadioButton_Linux.Checked Then
                ordner = Job.filepath
                ' A Windows folder under folder_quiv_win is rebased onto folder_quiv_linux. For
                ' example, with folder_quiv_win "P:\sim" and filepath "P:\sim\a\", this gives
                ' folder_quiv_linux & "\a\", and the backslashes become "/" on the next line.
                If Microsoft.VisualBasic.Strings.Left(ordner, Len(folder_quiv_win)) = folder_quiv_win Then ordner = folder_quiv_linux & Mid(ordner, Len(folder_quiv_win) + 1)
                Datei.WriteLine("cd """ & Replace(ordner, "\", "/") & """")
                ' The Linux solver aliases are passed unquoted. Output goes to Job.outfile()
                ' relative to the folder just entered.
                Datei.WriteLine(solver_aufruf(Job, solver_linux_crash_nor, solver_linux_stamp_nor, solver_linux_form_nor, solver_linux_stamp_opt) & " > """ & Job.outfile() & """")
            Else
                ' /D also changes the drive, so a job on another drive letter is entered
                ' correctly.
                Datei.WriteLine("cd /D """ & Job.filepath & """")
                ' "call" makes cmd return to this script after a batch-file solver finishes. The
                ' Windows solver paths are quoted so that spaces in them survive.
                Datei.WriteLine("call " & solver_aufruf(Job, """" & solver_crash_nor & """", """" & solver_stamp_nor & """", """" & solver_form_nor & """", """" & solver_stamp_opt & """") & " > """ & Job.outfile() & """")
            End If
        Next
        Datei.Close()

        Label_Log.Text = Format(Today, "d.MM.") & " | " & Format(TimeOfDay, "HH:mm") & " >>> Script '" & skript & "' created"
        logdatei_schreiben(">>> Script '" & skript & "' created", Me)
    End Sub

    ''' <summary>
    ''' For "OPT" jobs, this rewrites the host definition lines of the job's .opt_inp file in place.
    ''' For every other job, it creates the job's cfg file with one line per stage.
    ''' </summary>
    Sub write_cfg(ByVal job As Job)
        Dim in_file_name As String
        Dim fso As Object
        Dim cfg_file As Object
        Dim i As Integer
        Dim line_text As String
        Dim line_text2 As String
        Dim string_list As New List(Of String)
        Dim file_reader As System.IO.StreamReader
        Dim hostnumber As Integer
        Dim file_writer As System.IO.StreamWriter

        If job.project_type = "OPT" Then 'Optimizer
            ' The .opt_inp name is the job file name up to its last dot. For example, "model.pc"
            ' becomes filepath & "model.opt_inp". filepath must already end with a separator.
            in_file_name = job.filepath & Strings.Left(job.filename, InStrRev(job.filename, ".") - 1) & ".opt_inp"
            file_reader = My.Computer.FileSystem.OpenTextFileReader(in_file_name)
            ' The whole file is read into memory first, because the same file is reopened below
            ' and truncated before it is rewritten.
            Do
                line_text2 = file_reader.ReadLine()
                If line_text2 IsNot Nothing Then string_list.Add(line_text2)
            Loop Until line_text2 Is Nothing
            file_reader.Close()

            ' Append False empties the file. Every line is then written back, changed or not.
            file_writer = My.Computer.FileSystem.OpenTextFileWriter(in_file_name, False)

            For Each line_text2 In string_list
                ' Only lines containing both "host" and "definition" are rewritten. The test is
                ' case-sensitive.
                If InStr(line_text2, "host") <> 0 And InStr(line_text2, "definition") <> 0 Then
                    ' The host number is the text from the fifth character up to the first ".".
                    ' For "host2.definition|…", the first "." is at position 6, so Mid takes 1
                    ' character, "2". It is converted implicitly to Integer and used as the
                    ' 1-based stage index.
                    hostnumber = Mid(line_text2, 5, InStr(line_text2, ".") - 5)
                    ' The line is cut after its first "|", and the local host name is put in the
                    ' next field.
                    line_text2 = Strings.Left(line_text2, InStr(line_text2, "|"))
                    line_text2 = line_text2 & Dns.GetHostName & "||"
                    ' The solver class is chosen from the kept prefix plus the host name. The
                    ' appended upper-case keywords do not match these mixed-case tests, so every
                    ' later test in this line gives the same class.
                    If InStr(line_text2, "Optimizer") <> 0 Then
                        line_text2 = line_text2 & "SYSTEM|WINDOWS64|SOLVER_CLASS|OPTIMIZER|"
                    ElseIf InStr(line_text2, "Linear") <> 0 Then
                        line_text2 = line_text2 & "SYSTEM|WINDOWS64|SOLVER_CLASS|LINEAR|"
                    Else
                        line_text2 = line_text2 & "SYSTEM|WINDOWS64|SOLVER_CLASS|PAMSTAMP|"
                    End If
                    line_text2 = line_text2 & "SOLVER_TYPE|" & job.stage(hostnumber).solvertype & "|"
                    If InStr(line_text2, "Optimizer") <> 0 Or InStr(line_text2, "Linear") <> 0 Then
                        ' Optimizer and linear hosts always get a process count of 1. The other
                        ' hosts take the core count of their stage.
                        line_text2 = line_text2 & "PROC_COUNT|1|"
                    Else
                        line_text2 = line_text2 & "PROC_COUNT|" & job.stage(hostnumber).cores & "|"
                    End If
                    If InStr(line_text2, "Optimizer") <> 0 Then
                        line_text2 = line_text2 & ""
                    ElseIf InStr(line_text2, "Linear") <> 0 Then
                        line_text2 = line_text2 & "SOLVER_PRECISION|DOUBLE|"
                    Else
                        ' Only the non-optimizer, non-linear class follows the stage's precision.
                        ' Linear is always double, and the optimizer gets no precision field.
                        If job.stage(hostnumber).precision = "DP" Then 'commandline
                            line_text2 = line_text2 & "SOLVER_PRECISION|DOUBLE|"
                        Else
                            line_text2 = line_text2 & "SOLVER_PRECISION|SINGLE|"
                        End If
                    End If
                    If InStr(line_text2, "Optimizer") <> 0 Then
                        line_text2 = line_text2 & "LAUNCH_SCRIPT|" & solver_stamp_opt & "|LAUNCH_MODE|DIRECT"
                    ElseIf InStr(line_text2, "Linear") <> 0 Then
                        line_text2 = line_text2 & "LAUNCH_SCRIPT|" & solver_stamp_lin & "|LAUNCH_MODE|DIRECT"
                    Else
                        line_text2 = line_text2 & "LAUNCH_SCRIPT|" & solver_stamp_nor & "|LAUNCH_MODE|DIRECT"
                    End If
                End If
                file_writer.WriteLine(line_text2)
            Next line_text2
            file_writer.Close()
        Else
            ' The cfg file name comes from the job, and it is placed in the job folder.
            in_file_name = job.filepath & job.cfgfile

            fso = CreateObject("Scripting.FileSystemObject")
            ' CreateTextFile(path, True, False) overwrites any existing file and writes it as
            ' ASCII, not Unicode.
            cfg_file = fso.CreateTextFile(in_file_name, True, False)
            ' Stages are indexed from 1 to nr_stages.
            For i = 1 To job.nr_stages
                line_text = "stagename " & job.stage(i).stagename & ": " & job.stage(i).get_solver_param
                'add dp-keywords
                If job.stage(i).stagename = "unknown stage" Then
                    ' For an unknown stage, the stagename line is replaced by three analysis-type
                    ' lines. The two implicit ones get the solver parameters with "-sp" changed to
                    ' "-dp", and the explicit one keeps them unchanged.
                    line_text = "stageanalysistype old_implicit: " & Replace(job.stage(i).get_solver_param, "-sp", "-dp") & vbCrLf & "stageanalysistype implicit: " & Replace(job.stage(i).get_solver_param, "-sp", "-dp") & vbCrLf & "stageanalysistype explicit: " & job.stage(i).get_solver_param
                End If
                cfg_file.Writeline(line_text)
            Next i
            cfg_file.Close()
        End If

    End Sub

#Region "Modify solver parameter"
    Private Sub Button_SMP_Click(sender As System.Object, e As System.EventArgs) Handles Button_SMP.Click
        If ListBox_Job.Items.Count = 0 Then Exit Sub
        Dim i As Integer
        Dim S As Stage

        ' Only the selected stages are changed. If nothing is selected, the loop does nothing
        ' apart from the redraw.
        For i = 0 To ListBox_Job.SelectedIndices.Count - 1
            S = ListBox_Job.Items(ListBox_Job.SelectedIndices(i))
            ' The loop stops at the first MONO stage with a message. Stages earlier in the
            ' selection keep the SMP they were already given.
            If S.solvertype <> "MONO" Then
                S.solvertype = "SMP"
            Else
                MsgBox("Optimizations or linear runs cannot be changed to SMP or DMP.", MsgBoxStyle.Information, "LORRITOR Queuing-System")
                Exit Sub
            End If
        Next
        ' The Stage objects were changed in place, so a redraw is enough to show the new values.
        ListBox_Job.Refresh()
    End Sub

    Private Sub Button_SP_Click(sender As System.Object, e As System.EventArgs) Handles Button_SP.Click
        If ListBox_Job.Items.Count = 0 Then Exit Sub
        Dim i As Integer
        Dim S As Stage

        For i = 0 To ListBox_Job.SelectedIndices.Count - 1
            S = ListBox_Job.Items(ListBox_Job.SelectedIndices(i))
            ' Implicit stages must stay double precision. As in Button_SMP_Click, stages changed
            ' before the first implicit one stay changed.
            If S.is_implicit = False Then
                S.precision = "SP"
            Else
                MsgBox("Implicit stages have to run with 'Double Precision'.", MsgBoxStyle.Information, "LORRITOR Queuing-System")
                Exit Sub
            End If
        Next
        ListBox_Job.Refresh()
    End Sub

    Private Sub Button_DMP_Click(sender As System.Object, e As System.EventArgs) Handles Button_DMP.Click
        If ListBox_Job.Items.Count = 0 Then Exit Sub
        Dim i As Integer
        Dim S As Stage

        For i = 0 To ListBox_Job.SelectedIndices.Count - 1
            S = ListBox_Job.Items(ListBox_Job.SelectedIndices(i))
            ' This follows the same rule as Button_SMP_Click: MONO stages stop the loop, and
            ' earlier stages keep DMP.
            If S.solvertype <> "MONO" Then
                S.solvertype = "DMP"
            Else
                MsgBox("Optimizations or linear runs cannot be changed to SMP or DMP.", MsgBoxStyle.Information, "LORRITOR Queuing-System")
                Exit Sub
            End If
        Next
        ListBox_Job.Refresh()
    End Sub

    Private Sub Button_DP_Click(sender As System.Object, e As System.EventArgs) Handles Button_DP.Click
        If ListBox_Job.Items.Count = 0 Then Exit Sub
        Dim i As Integer
        Dim S As Stage

        ' Double precision is allowed for every stage, so there is no check.
        For i = 0 To ListBox_Job.SelectedIndices.Count - 1
            S = ListBox_Job.Items(ListBox_Job.SelectedIndices(i))
            S.precision = "DP"
        Next
        ListBox_Job.Refresh()
    End Sub

    Private Sub Button_Plus_Click(sender As System.Object, e As System.EventArgs) Handles Button_Plus.Click
        If ListBox_Job.Items.Count = 0 Then Exit Sub
        Dim i As Integer
        Dim S As Stage

        For i = 0 To ListBox_Job.SelectedIndices.Count - 1
            S = ListBox_Job.Items(ListBox_Job.SelectedIndices(i))
            ' Cores per stage are capped at the smaller of the machine's cores and the licences.
            ' For example, with 16 cores and 8 licences, a stage cannot go above 8.
            If S.cores < Math.Min(number_of_cores, number_of_lics) Then S.cores = S.cores + 1
        Next
        ListBox_Job.Refresh()
    End Sub

    Private Sub Button_Minus_Click(sender As System.Object, e As System.EventArgs) Handles Button_Minus.Click
        If ListBox_Job.Items.Count = 0 Then Exit Sub
        Dim i As Integer
        Dim S As Stage

        For i = 0 To ListBox_Job.SelectedIndices.Count - 1
            S = ListBox_Job.Items(ListBox_Job.SelectedIndices(i))
            ' The core count never drops below 1.
            If S.cores > 1 Then S.cores = S.cores - 1
        Next
        ListBox_Job.Refresh()
    End Sub
#End Region

#Region "Menu"
    Private Sub MenuItem_Version_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem_Version.Click
        MsgBox("LORRITOR Queuing-System" & vbCr &
               "Version 2.6 (16/03/2022)" & vbCr &
               "LORRITOR GmbH" & vbCr & vbCr &
               "THIS SOFTWARE IS PROVIDED BY THE COPYRIGHT HOLDERS" & vbCr &
               "AND CONTRIBUTORS ""AS IS"" AND ANY EXPRESS OR IMPLIED" & vbCr &
               "WARRANTIES, INCLUDING, BUT NOT LIMITED TO, THE IMPLIED" & vbCr &
               "WARRANTIES OF MERCHANTABILITY AND FITNESS FOR A PARTICULAR" & vbCr &
               "PURPOSE ARE DISCLAIMED. IN NO EVENT SHALL THE COPYRIGHT" & vbCr &
               "OWNER OR CONTRIBUTORS BE LIABLE FOR ANY DIRECT, INDIRECT," & vbCr &
               "INCIDENTAL, SPECIAL, EXEMPLARY, OR CONSEQUENTIAL DAMAGES " & vbCr &
               "(INCLUDING, BUT NOT LIMITED TO, PROCUREMENT OF SUBSTITUTE" & vbCr &
               "GOODS OR SERVICES; LOSS OF USE, DATA, OR PROFITS; OR BUSINESS" & vbCr &
               "INTERRUPTION) HOWEVER CAUSED AND ON ANY THEORY OF LIABILITY," & vbCr &
               "WHETHER IN CONTRACT, STRICT LIABILITY, OR TORT (INCLUDING" & vbCr &
               "NEGLIGENCE OR OTHERWISE) ARISING IN ANY WAY OUT OF THE USE" & vbCr &
               "OF THIS SOFTWARE, EVEN IF ADVISED OF THE POSSIBILITY OF SUCH DAMAGE." & vbCr & vbCr &
               "LORRITOR GmbH", vbInformation)
    End Sub

    Private Sub Button_LOG_Click(sender As System.Object, e As System.EventArgs) Handles Button_LOG.Click
        ' The handler catches any error raised by Shell. The log file itself is not checked before
        ' notepad starts.
        On Error GoTo ErrorHandler
        Shell("notepad.exe """ & programmverz & "\LORRITOR Queuing-System.log""", AppWinStyle.NormalFocus)
        Exit Sub
ErrorHandler:
        MsgBox("Logfile not found.", vbInformation)
    End Sub

    Private Sub MenuItem_Doku_Click(sender As System.Object, e As System.EventArgs) Handles MenuItem_Doku.Click
        ' The documentation script runs in a hidden cmd window, and /c closes that window when the
        ' script ends.
        Shell("cmd.exe /c """ & programmverz & "\Show documentation.cmd""", AppWinStyle.Hide)
    End Sub
#End Region

#Region "GUI-Buttons"
    Private Sub Button_Job1_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job1.Click
        ' Each button passes its 1-based slot number. The slot matches list_of_running_jobs(slot -
        ' 1), as laid out by update_GUI_running_jobs.
        Button_JobXX_Click(1)
    End Sub
    Private Sub Button_Job2_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job2.Click
        Button_JobXX_Click(2)
    End Sub
    Private Sub Button_Job3_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job3.Click
        Button_JobXX_Click(3)
    End Sub
    Private Sub Button_Job4_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job4.Click
        Button_JobXX_Click(4)
    End Sub
    Private Sub Button_Job5_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job5.Click
        Button_JobXX_Click(5)
    End Sub
    Private Sub Button_Job6_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job6.Click
        Button_JobXX_Click(6)
    End Sub
    Private Sub Button_Job7_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job7.Click
        Button_JobXX_Click(7)
    End Sub
    Private Sub Button_Job8_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job8.Click
        Button_JobXX_Click(8)
    End Sub
    Private Sub Button_Job9_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job9.Click
        Button_JobXX_Click(9)
    End Sub
    Private Sub Button_Job10_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job10.Click
        Button_JobXX_Click(10)
    End Sub
    Private Sub Button_Job11_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job11.Click
        Button_JobXX_Click(11)
    End Sub
    Private Sub Button_Job12_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job12.Click
        Button_JobXX_Click(12)
    End Sub
    Private Sub Button_Job13_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job13.Click
        Button_JobXX_Click(13)
    End Sub
    Private Sub Button_Job14_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job14.Click
        Button_JobXX_Click(14)
    End Sub
    Private Sub Button_Job15_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job15.Click
        Button_JobXX_Click(15)
    End Sub
    Private Sub Button_Job16_Click(sender As System.Object, e As System.EventArgs) Handles Button_Job16.Click
        Button_JobXX_Click(16)
    End Sub

    Private Sub Button_JobXX_Click(button_nr As Integer)

        Dim fso, stop_file As Object
        Dim Job As Job

        ' The slot number is turned into a 0-based index into list_of_running_jobs.
        Job = list_of_running_jobs(button_nr - 1)
        If Job.project_type = "OPT" Then
            fso = CreateObject("Scripting.FileSystemObject")
            ' An optimizer job is asked to stop by a file named after the job with a .opt_qst
            ' extension, holding "STOP". An existing file is overwritten.
            stop_file = fso.CreateTextFile(Job.filepath & Strings.Left(Job.filename, InStrRev(Job.filename, ".") - 1) & ".opt_qst", True, False)
            If stop_file Is Nothing Then
                Exit Sub
            Else
                Label_Log.Text = Format(Today, "d.MM.") & " | " & Format(TimeOfDay, "HH:mm") & " >>> Simulation '" & Job.filename & "' will be stopped. Please wait..."
                logdatei_schreiben(">>> Simulation '" & Job.filename & "' will be stopped. Please wait...", Me)
                stop_file.Writeline("STOP")
                stop_file.Close()
            End If
        Else
            fso = CreateObject("Scripting.FileSystemObject")
            ' Other jobs are asked to stop through a file called "signal" in the job folder,
            ' holding "EXIT".
            stop_file = fso.CreateTextFile(Job.filepath & "signal", True, False)
            If stop_file Is Nothing Then
                Exit Sub
            Else
                Label_Log.Text = Format(Today, "d.MM.") & " | " & Format(TimeOfDay, "HH:mm") & " >>> Simulation '" & Job.filename & "' will be stopped. Please wait..."
                logdatei_schreiben(">>> Simulation '" & Job.filename & "' will be stopped. Please wait...", Me)
                stop_file.Writeline("EXIT")
                ' Nothing here waits for the job or removes it from list_of_running_jobs. The stop
                ' request exists only as the file just written.
                stop_file.Close()
            End If
        End If

    End Sub

    Private Sub Button_Out1_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out1.Click
        ' Each button passes its 1-based slot number to the shared handler.
        Button_OutXX_Click(1)
    End Sub
    Private Sub Button_Out2_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out2.Click
        Button_OutXX_Click(2)
    End Sub
    Private Sub Button_Out3_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out3.Click
        Button_OutXX_Click(3)
    End Sub
    Private Sub Button_Out4_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out4.Click
        Button_OutXX_Click(4)
    End Sub
    Private Sub Button_Out5_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out5.Click
        Button_OutXX_Click(5)
    End Sub
    Private Sub Button_Out6_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out6.Click
        Button_OutXX_Click(6)
    End Sub
    Private Sub Button_Out7_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out7.Click
        Button_OutXX_Click(7)
    End Sub
    Private Sub Button_Out8_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out8.Click
        Button_OutXX_Click(8)
    End Sub
    Private Sub Button_Out9_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out9.Click
        Button_OutXX_Click(9)
    End Sub
    Private Sub Button_Out10_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out10.Click
        Button_OutXX_Click(10)
    End Sub
    Private Sub Button_Out11_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out11.Click
        Button_OutXX_Click(11)
    End Sub
    Private Sub Button_Out12_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out12.Click
        Button_OutXX_Click(12)
    End Sub
    Private Sub Button_Out13_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out13.Click
        Button_OutXX_Click(13)
    End Sub
    Private Sub Button_Out14_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out14.Click
        Button_OutXX_Click(14)
    End Sub
    Private Sub Button_Out15_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out15.Click
        Button_OutXX_Click(15)
    End Sub
    Private Sub Button_Out16_Click(sender As System.Object, e As System.EventArgs) Handles Button_Out16.Click
        Button_OutXX_Click(16)
    End Sub

    ''' <summary>
    ''' Opens the out file of running job button_nr (1-based) the way Button_LOG_Click opens the log.
    ''' </summary>
    Private Sub Button_OutXX_Click(button_nr As Integer)
        Dim Job As Job

        On Error GoTo ErrorHandler
        ' If the index lies outside list_of_running_jobs, the error also goes to the handler and
        ' gives the same message.
        Job = list_of_running_jobs(button_nr - 1)
        ' The out file is looked for in the job folder under the name from Job.outfile(), the same
        ' name the export script redirects to.
        Shell("notepad.exe """ & Job.filepath & Job.outfile() & """", AppWinStyle.NormalFocus)
        Exit Sub
ErrorHandler:
        MsgBox("Out-file not found.", vbInformation)
    End Sub

    ''' <summary>
    ''' Slot i shows list_of_running_jobs(i - 1); the free slots are cleared as LDoneHandler does.
    ''' </summary>
    Public Sub update_GUI_running_jobs()
        Dim i As Integer
        Dim Job As Job
        Dim balken As ProgressBar
        Dim knopf_job As Button
        Dim knopf_out As Button

        ' The sixteen slots are filled in running-list order, and every slot is rewritten on each
        ' call.
        For i = 1 To 16
            ' FindControl returns an index into Controls for the named control. This lets the
            ' numbered controls be reached in a loop.
            balken = Controls(FindControl("ProgressBar_Job" & i, Me))
            knopf_job = Controls(FindControl("Button_Job" & i, Me))
            knopf_out = Controls(FindControl("Button_Out" & i, Me))
            If i <= list_of_running_jobs.Count Then
                Job = list_of_running_jobs(i - 1)
                Controls(FindControl("Label_Job" & i, Me)).Text = Job.filepath & Job.filename & "   " & Job.current_stage
                ' The progress text is rounded to whole percent. For example, 42.6 shows "43 %".
                Controls(FindControl("Label_Res" & i, Me)).Text = laufzeit(Job) & "   " & Format(Job.progression, "0") & " %"
                ' CInt rounds half to even, so 42.5 puts the bar at 42.
                balken.Value = CInt(Job.progression)
                ' In occupied slots the buttons are enabled but their BackColor is left as it was.
                knopf_job.Enabled = True
                knopf_out.Enabled = True
            Else
                Controls(FindControl("Label_Job" & i, Me)).Text = ""
                Controls(FindControl("Label_Res" & i, Me)).Text = ""
                balken.Value = 0
                knopf_job.BackColor = Color.Transparent
                knopf_job.Enabled = False
                knopf_out.BackColor = Color.Transparent
                knopf_out.Enabled = False
            End If
        Next
        ' The CPU limit uses the same min(cores, licences) as Button_Plus_Click, so the two
        ' numbers shown can be compared directly.
        Label_used_CPUs.Text = "Used CPUs: " & threads & " of " & Math.Min(number_of_cores, number_of_lics)
    End Sub
#End Region

End Class
