Imports System.IO
Imports System.Net
Imports System.Threading

''' <summary>
''' The queue loop. Its thread wakes every queue_sleep ms and does one pass on the form's UI
''' thread, so the job lists and the controls are touched only there.
''' </summary>
Public Class Queue

    Public Event LoopComplete()
    Public LoopThread As Thread
    Private gui As Form_GUI

    Public Sub ChooseThreads(ByVal anzahl As Integer)
        ' Taken here, on the UI thread: a default form instance is per thread.
        gui = Form_GUI
        LoopThread = New Thread(AddressOf QueueLoop)
        LoopThread.IsBackground = True
        LoopThread.Start()
    End Sub

    ''' <summary>
    ''' Ends once the queue is stopped and no job runs any more.
    ''' </summary>
    Private Sub QueueLoop()
        Dim weiter As Boolean = True

        Do While weiter
            weiter = gui.Invoke(New Func(Of Boolean)(AddressOf Durchlauf))
            If weiter Then Thread.Sleep(gui.queue_sleep)
        Loop
        RaiseEvent LoopComplete()
    End Sub

    Private Function Durchlauf() As Boolean
        Dim i As Integer
        Dim job As Job
        Dim status As String
        Dim dauer As String
        Dim zeile As String
        Dim uebergabe() As String

        ' A job handed over by the solver's GUI (lorritor_queue_from_gui.bat): host, processes,
        ' input, output, work folder, optional arguments, command line, solver parameter.
        If Dir(gui.gui_batch & "queuestart.txt") <> "" Then
            uebergabe = File.ReadAllLines(gui.gui_batch & "queuestart.txt")
            For i = 0 To UBound(uebergabe)
                uebergabe(i) = Trim(uebergabe(i))
            Next
            guijob_auslesen(uebergabe(1), uebergabe(2), uebergabe(4), gui, uebergabe(5), uebergabe(7))
            Kill(gui.gui_batch & "queuestart.txt")
            gui.Label_Log.Text = Format(Today, "d.MM.") & " | " & Format(TimeOfDay, "HH:mm") & " >>> Job '" & uebergabe(2) & "' taken over from the GUI"
            logdatei_schreiben(">>> Job '" & uebergabe(2) & "' taken over from the GUI", gui)
        End If

        ' Finished: Jobstart.cmd deletes the RUNNING file after the solver returns.
        For i = gui.list_of_running_jobs.Count - 1 To 0 Step -1
            job = gui.list_of_running_jobs(i)
            If Dir(job.filepath & "RUNNING") = "" Then
                status = ""
                For Each zeile In ausgabe_lesen(job)
                    If Trim(zeile) <> "" Then status = Trim(zeile)
                Next
                dauer = laufzeit(job)
                logdatei_schreiben_2(job.filename, dauer, status, gui)
                If gui.MenuItem_Mail.Checked Then mail_senden(job.filename, dauer, status, gui)
                gui.Label_Log.Text = Format(Today, "d.MM.") & " | " & Format(TimeOfDay, "HH:mm") & " >>> Simulation '" & job.filename & "' finished"
                logdatei_schreiben(">>> Simulation '" & job.filename & "' finished", gui)
                gui.list_of_running_jobs.RemoveAt(i)
                gui.threads = gui.threads - job.max_cores()
            End If
        Next

        For Each job In gui.list_of_running_jobs
            fortschritt_lesen(job)
        Next

        ' Jobs start in list order: the first waiting job that does not fit, or whose folder has a
        ' running job (Jobstart.cmd and RUNNING are one per folder), holds back the others.
        Do While gui.qstatus And gui.list_of_waiting_jobs.Count > 0
            job = gui.list_of_waiting_jobs(0)
            If gui.threads + job.max_cores() > Math.Min(gui.number_of_cores, gui.number_of_lics) Or gui.list_of_running_jobs.Count >= 16 Then Exit Do
            If gui.list_of_running_jobs.Exists(Function(laufend) laufend.filepath = job.filepath) Then Exit Do
            job_starten(job)
        Loop

        If gui.qstatus Then write_jobs(gui, gui.threads)
        gui.update_ListboxJoblist()
        gui.update_GUI_running_jobs()

        Return gui.qstatus Or gui.list_of_running_jobs.Count > 0
    End Function

    Private Sub job_starten(ByVal job As Job)
        Dim start As ProcessStartInfo

        queueskript_erstellen(Dns.GetHostName(), job, gui)
        File.Create(job.filepath & "RUNNING").Close()

        start = New ProcessStartInfo("cmd.exe", "/c """ & job.filepath & "Jobstart.cmd""")
        start.UseShellExecute = False
        start.CreateNoWindow = True
        Process.Start(start)

        job.status = "running"
        job.start_time = Now
        gui.list_of_waiting_jobs.Remove(job)
        gui.list_of_running_jobs.Add(job)
        gui.threads = gui.threads + job.max_cores()

        gui.Label_Log.Text = Format(Today, "d.MM.") & " | " & Format(TimeOfDay, "HH:mm") & " >>> Simulation '" & job.filename & "' started"
        logdatei_schreiben(">>> Simulation '" & job.filename & "' started", gui)
    End Sub

    ''' <summary>
    ''' The current stage is the last stage name met in the out file. Progress counts STATE lines
    ''' against all stages' nr_states (OPT: ITERATION lines against max_iterations), or, where that
    ''' total is 0, the stages reached.
    ''' </summary>
    Private Sub fortschritt_lesen(ByVal job As Job)
        Dim zeile As String
        Dim i As Integer
        Dim erreicht As Integer = 0
        Dim gezaehlt As Integer = 0
        Dim gesamt As Integer = 0
        Dim schluessel As String = "STATE"

        If job.project_type = "OPT" Then schluessel = "ITERATION"

        For Each zeile In ausgabe_lesen(job)
            For i = 1 To job.nr_stages
                If job.stage(i).stagename <> "" And InStr(zeile, job.stage(i).stagename) > 0 Then erreicht = i
            Next
            If InStr(zeile, schluessel) > 0 Then gezaehlt = gezaehlt + 1
        Next

        If erreicht > 0 Then job.current_stage = job.stage(erreicht).stagename

        If job.project_type = "OPT" Then
            gesamt = job.max_iterations
        Else
            For i = 1 To job.nr_stages
                gesamt = gesamt + job.stage(i).nr_states
            Next
        End If

        If gesamt > 0 Then
            job.progression = 100 * gezaehlt / gesamt
        ElseIf job.nr_stages > 0 Then
            job.progression = 100 * erreicht / job.nr_stages
        End If
    End Sub

    ''' <summary>
    ''' The lines of the job's out file so far; none while it does not exist.
    ''' </summary>
    Private Function ausgabe_lesen(ByVal job As Job) As List(Of String)
        Dim zeilen As New List(Of String)
        Dim Datei As StreamReader

        If Dir(job.filepath & job.outfile()) = "" Then Return zeilen
        ' The solver still writes the file, so it is opened for reading with sharing.
        Datei = New StreamReader(New FileStream(job.filepath & job.outfile(), FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete))
        While Not Datei.Peek = -1
            zeilen.Add(Datei.ReadLine)
        End While
        Datei.Close()
        Return zeilen
    End Function

End Class
