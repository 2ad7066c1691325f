' Takes simulation jobs into a queue, writes for each one a Windows batch script that runs the
' matching solver, and keeps a log, mails and a saved job list. guijob_auslesen builds a Job from
' an input file through the form, writes its cfg and appends it to the form's waiting list.
' queueskript_erstellen writes Jobstart.cmd for a job: a job on a network drive is first moved to
' a free local TMP slot, and the command line comes from solver_aufruf. logdatei_schreiben_2 and
' mail_senden report a finished simulation. write_jobs saves the waiting and running lists plus
' the thread count to current_jobs.xml, and read_jobs rebuilds them from it line by line, so both
' rely on one fixed line order. All shared state sits on the Form_GUI passed in: its lists, paths,
' solver settings and status bar.
Imports System.IO
Imports System.Net

Module Queuefunktionen

    '----------------------------------------------------------------------------------------------------
    Public Sub guijob_auslesen(ByVal nt As String, ByVal pre As String, ByVal verz As String, ByVal gui As Form_GUI, ByVal opt_arg As String, ByVal dmp_smp As String)
        '----------------------------------------------------------------------------------------------------

        Dim i As Integer
        Dim modell As String = ""

        ' Ermitteln des Modellnamens:

        If InStr(pre, verz) <> 0 Then
            ' When pre lies inside verz, only the text after its last backslash is kept; e.g. pre
            ' "C:\sim\car" with verz "C:\sim" gives "car". Otherwise pre is already taken as the
            ' bare model name.
            modell = Right(pre, Len(pre) - InStrRev(pre, "\"))
        Else
            modell = pre
        End If

        ' The job's files, Jobstart.cmd among them, are named as folder & file.
        If Microsoft.VisualBasic.Strings.Right(verz, 1) <> "\" Then verz = verz & "\"

        Dim new_job As Job
        ' read_input_file gets the folder with the trailing backslash ensured above and the model
        ' name found above.
        new_job = gui.read_input_file(verz, modell)
        ' opt_arg is put in front of the arguments from the input file with nothing between them,
        ' so any separating space must come from opt_arg itself.
        new_job.optional_arguments = opt_arg & new_job.optional_arguments
        For i = 1 To new_job.nr_stages
            ' With "MONO" every stage keeps the cores and solver type read from the input file;
            ' any other value overrides all stages with nt cores and that value as solver type.
            ' CInt raises an exception if nt is not numeric.
            If Not dmp_smp = "MONO" Then
                new_job.stage(i).cores = CInt(nt)
                new_job.stage(i).solvertype = dmp_smp
            End If
        Next
        ' The cfg is written after the overrides, so write_cfg sees the final core count and
        ' solver type.
        gui.write_cfg(new_job)

        ' New jobs go to the end of the waiting list; the list box is refreshed afterwards so it
        ' shows the addition.
        gui.list_of_waiting_jobs.Add(new_job)
        gui.update_ListboxJoblist()

    End Sub

    ' ----------------------------------------------------------------------------------------------------
    Public Sub queueskript_erstellen(ByVal host As String, ByRef job As Job, ByVal gui As Form_GUI)
        ' ----------------------------------------------------------------------------------------------------

        Dim UeberfS As String
        Dim UeberfSNetwork As String
        Dim kopie As Boolean
        Dim i As Integer
        Dim j As Integer
        '--------------------------------
        Dim fso As Object                        'Dateisystemobjekt von Windows
        Dim file As Object
        Dim aufruf As String


        ' Both start as the job's folder. UeberfS changes only when a local slot is chosen, so
        ' comparing the two later decides whether the script copies files in and moves them back.
        UeberfS = job.filepath
        UeberfSNetwork = job.filepath


        ' Host als Server ausgewaehlt?
        ' ------------------------------------------------------
        If host = Dns.GetHostName() Then
            ' kopie is True when the target host is not this machine, but on its own it adds no
            ' copy lines, since those also need UeberfS to differ from the network path.
            kopie = False
        Else
            kopie = True
        End If


        ' Checken, ob die Daten im Netzwerk liegen:
        ' --------------------------------------------------------
        For i = 0 To UBound(gui.windows_netpath)
            ' windows_netpath holds drive prefixes compared with the first two characters of the
            ' path, e.g. "Z:" from "Z:\sims\". Only the first match acts, because of the Exit For
            ' at its end.
            If gui.windows_netpath(i) = Left(job.filepath, 2) Then
                gui.Label_Log.Text = Format(Today, "d.MM.") & " | " & Format(TimeOfDay, "HH:mm") & " >>> " & "Simulation via Network (" & Left(job.filepath & job.filename, 2) & ") detected. Files will be copied to local..."
                logdatei_schreiben(">>> " & "Simulation via Network (" & Left(job.filepath & job.filename, 2) & ") detected. Files will be copied to local...", gui)
                kopie = True

                ' The sixteen slot folders TMP\01 to TMP\16 under the program folder are created
                ' when missing; Dir returns the folder's name if it exists, so a length above 1
                ' means it is present.
                If Not Len(Dir(gui.programmverz & "\TMP\" & "01", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "01")
                End If

                If Not Len(Dir(gui.programmverz & "\TMP\" & "02", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "02")
                End If

                If Not Len(Dir(gui.programmverz & "\TMP\" & "03", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "03")
                End If

                If Not Len(Dir(gui.programmverz & "\TMP\" & "04", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "04")
                End If

                If Not Len(Dir(gui.programmverz & "\TMP\" & "05", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "05")
                End If

                If Not Len(Dir(gui.programmverz & "\TMP\" & "06", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "06")
                End If

                If Not Len(Dir(gui.programmverz & "\TMP\" & "07", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "07")
                End If

                If Not Len(Dir(gui.programmverz & "\TMP\" & "08", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "08")
                End If

                If Not Len(Dir(gui.programmverz & "\TMP\" & "09", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "09")
                End If


                If Not Len(Dir(gui.programmverz & "\TMP\" & "10", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "10")
                End If


                If Not Len(Dir(gui.programmverz & "\TMP\" & "11", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "11")
                End If


                If Not Len(Dir(gui.programmverz & "\TMP\" & "12", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "12")
                End If


                If Not Len(Dir(gui.programmverz & "\TMP\" & "13", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "13")
                End If


                If Not Len(Dir(gui.programmverz & "\TMP\" & "14", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "14")
                End If


                If Not Len(Dir(gui.programmverz & "\TMP\" & "15", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "15")
                End If


                If Not Len(Dir(gui.programmverz & "\TMP\" & "16", FileAttribute.Directory)) > 1 Then
                    Directory.CreateDirectory(gui.programmverz & "\TMP\" & "16")
                End If

                For j = 1 To 16
                    ' The first slot without a .pre file counts as free; e.g. with 01 and 02
                    ' holding .pre files, UeberfS becomes ...\TMP\03\. If all sixteen hold one,
                    ' UeberfS stays the network path and the job runs there with no copy.
                    If Not Len(Dir(gui.programmverz & "\TMP\" & Format(j, "00") & "\" & "*.pre", FileAttribute.Normal)) > 1 Then
                        UeberfS = gui.programmverz & "\TMP\" & Format(j, "00") & "\"
                        Exit For
                    End If

                Next j
                ' The job's own path is switched to the slot, so Jobstart.cmd, the cd /D line and
                ' the RUNNING delete all use the local folder, and the caller's job keeps the new
                ' path.
                job.filepath = UeberfS
                Exit For

            End If
        Next i

        ' Jobstart.cmd is made through the Scripting.FileSystemObject COM object; True overwrites
        ' an existing script and False writes it as ASCII rather than Unicode.
        fso = CreateObject("Scripting.FileSystemObject")
        file = fso.CreateTextFile(job.filepath & "Jobstart.cmd", True, False)


        file.Writeline("@echo off")
        file.Writeline("")
        file.Writeline("setlocal")
        file.Writeline("")
        ' Each solver path is stored with its quotes inside the variable, so %SOLVERCRASH% and the
        ' others expand to a quoted path in the call line even when it has spaces.
        file.Writeline("set SOLVERCRASH=""" & gui.solver_crash_nor & """")
        file.Writeline("set SOLVERFORM=""" & gui.solver_form_nor & """")
        file.Writeline("set SOLVERSTAMP=""" & gui.solver_stamp_nor & """")
        file.Writeline("set SOLVEROPT=""" & gui.solver_stamp_opt & """")
        file.Writeline("set SOLVERLIN=""" & gui.solver_stamp_lin & """")
        file.Writeline("")


        file.Writeline(":: =========================================================================================================================")
        ' cd /D also switches the drive, so the relative copy, the solver call and the move below
        ' all act inside the job's folder.
        file.Writeline("cd /D """ & job.filepath & """")

        ' The copy runs when the job goes to another host or lies on a network drive, and a local
        ' slot was chosen; it copies the network files into the current directory set by cd /D.
        If (kopie And Not UeberfS = UeberfSNetwork) Then
            file.Writeline("copy """ & UeberfSNetwork & "\*.*""")
        End If

        ' A project type that matches none of solver_aufruf's branches yields a script with no
        ' solver call.
        aufruf = solver_aufruf(job, "%SOLVERCRASH%", "%SOLVERSTAMP%", "%SOLVERFORM%", "%SOLVEROPT%")
        If aufruf <> "" Then
            ' The solver's console output is redirected into the job's out file.
            file.Writeline("call " & aufruf & " > " & """" + job.outfile())
        End If

        file.Writeline(":: =========================================================================================================================")
        file.Writeline("")
        ' The RUNNING file in the job's folder is deleted once the solver call has returned.
        file.Writeline("del " & """" & job.filepath & "RUNNING" & """")

        If (kopie And Not UeberfS = UeberfSNetwork) Then
            ' Every file whose name starts with the job's file name is moved from the local slot
            ' back to the network folder.
            file.Writeline("move " & """" & job.filename & "*.*" & """" & " " & """" & UeberfSNetwork & """")
        End If

        file.Writeline("")
        file.Writeline("endlocal")
        file.Writeline("")
        file.Close()

    End Sub

    ' ----------------------------------------------------------------------------------------------------
    Public Function solver_aufruf(ByVal job As Job, ByVal crash As String, ByVal stamp As String, ByVal form As String, ByVal opt As String) As String
        ' ----------------------------------------------------------------------------------------------------
        ' The solver call of a job without its output: the solver by project type, the optional
        ' arguments, the stage parameters or the cfg file, the input file. "" for another type.

        If job.project_type = "CRASH" Then
            ' A single-stage crash job gets its stage parameters on the command line; with more
            ' stages they come from the cfg file. E.g. crash "%SOLVERCRASH%", arguments "-v", file
            ' "car.pc" and one stage give %SOLVERCRASH% -v, then the stage parameters, then
            ' "car.pc".
            If job.nr_stages = 1 Then
                Return crash & " " & job.optional_arguments & " " & job.stage(1).get_solver_param() & " " & """" & job.filename & """"
            Else
                Return crash & " " & job.optional_arguments & " -cfg " & """" & job.cfgfile() & """" & " " & """" & job.filename & """"
            End If
        End If

        ' AUTOSTAMP and STAMP share the stamp solver and always read their stages from the cfg
        ' file.
        If ((job.project_type = "AUTOSTAMP") Or (job.project_type = "STAMP")) Then
            Return stamp & " " & job.optional_arguments & " -cfg " & """" + job.cfgfile() + """" & " " & """" & job.filename & """"
        End If

        ' PAMFORM and FORM share the form solver and, like stamping, always use the cfg file.
        If ((job.project_type = "PAMFORM") Or (job.project_type = "FORM")) Then
            Return form & " " & job.optional_arguments & " -cfg " & """" & job.cfgfile() & """" & " " & """" & job.filename & """"
        End If

        If job.project_type = "OPT" Then
            ' Optimisation jobs pass neither stage parameters nor a cfg file, only the optional
            ' arguments and the input file.
            Return opt & " " & job.optional_arguments & " " & """" & job.filename & """"
        End If

        Return ""
    End Function

    ' ----------------------------------------------------------------------------------------------------
    Public Sub logdatei_schreiben(ByVal nachricht As String, ByVal gui As Form_GUI)
        '----------------------------------------------------------------------------------------------------
        Dim Datei As IO.StreamWriter 'Dateihandhabung

        Try
            ' AppendText creates the log in the program folder if it is missing and otherwise adds
            ' to its end. Each entry is a blank line and then the message after day, month and
            ' time, e.g. "5.03. | 14:07 message".
            Datei = IO.File.AppendText(gui.programmverz & "\LORRITOR Queuing-System.log") ' Datei öffnen

            Datei.WriteLine("")
            Datei.WriteLine(Format(Today, "d.MM.") & " | " & Format(TimeOfDay, "HH:mm") & " " & nachricht)

            Datei.Flush()
            Datei.Close()
            Datei = Nothing
        Catch e As Exception
            ' A failed write only shows a status bar warning; the message is lost and the caller
            ' is not told.
            gui.StatusBar.Text = "Warning: Error writing Log-file"
        End Try
    End Sub

    ' ----------------------------------------------------------------------------------------------------
    Public Sub logdatei_schreiben_2(ByVal nachricht_1 As String, ByVal zeit As String, ByVal nachricht_2 As String, ByVal gui As Form_GUI)
        '----------------------------------------------------------------------------------------------------
        Dim Datei As IO.StreamWriter 'Dateihandhabung

        Try
            ' Same log file as logdatei_schreiben, but a framed block of name, duration and status
            ' with no date prefix.
            Datei = IO.File.AppendText(gui.programmverz & "\LORRITOR Queuing-System.log") ' Datei öffnen

            Datei.WriteLine("")
            Datei.WriteLine("--------------------------------------------------------------------------------")
            Datei.WriteLine("Finished Simulation:")
            Datei.WriteLine("--------------------------------------------------------------------------------")
            Datei.WriteLine("Name:      " & nachricht_1)
            Datei.WriteLine("Duration:  " & zeit)
            Datei.WriteLine("Status:    " & nachricht_2)
            Datei.WriteLine("--------------------------------------------------------------------------------")

            Datei.Flush()
            Datei.Close()
            Datei = Nothing
        Catch e As Exception
            gui.StatusBar.Text = "Warning: Error writing Log-file"
        End Try
    End Sub

    ' ----------------------------------------------------------------------------------------------------
    Public Sub mail_senden(ByVal nachricht_1 As String, ByVal zeit As String, ByVal nachricht_2 As String, ByVal gui As Form_GUI)
        '----------------------------------------------------------------------------------------------------
        Dim j As Integer
        Dim nachricht As Mail.MailMessage

        ' One mail for each configured address, with the lines that logdatei_schreiben_2 logs.
        For j = 1 To UBound(gui.mail, 2)
            Try
                ' gui.mail holds names in row 1 and addresses in row 2, with one column per
                ' recipient from column 1 on. Each mail is sent from the recipient's own address,
                ' with the queue's name as sender display name.
                nachricht = New Mail.MailMessage(New Mail.MailAddress(gui.mail(2, j), "LORRITOR Queuing-System"), New Mail.MailAddress(gui.mail(2, j), gui.mail(1, j)))
                nachricht.Subject = "Finished Simulation: " & nachricht_1
                nachricht.Body = "Name:      " & nachricht_1 & vbCrLf & "Duration:  " & zeit & vbCrLf & "Status:    " & nachricht_2
                ' A new SmtpClient for the host in gui.smtp sends each mail synchronously; an
                ' exception here skips Dispose and goes to the warning below.
                Call New Mail.SmtpClient(gui.smtp).Send(nachricht)
                nachricht.Dispose()
            Catch e As Exception
                ' As with the log, a failure only shows a status bar warning and the queue goes on.
                gui.StatusBar.Text = "Warning: Error sending mail"
                logdatei_schreiben(">>> Mail to '" & gui.mail(2, j) & "' could not be sent", gui)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Rewrites current_jobs.xml in full: waiting jobs first, then running jobs, then the thread
    ''' count, each job written by its own write_job. The three blocks sit at top level with no root
    ''' element, and read_jobs reads the file by line and tag rather than as XML.
    ''' </summary>
    Public Sub write_jobs(ByVal gui As Form_GUI, ByVal threads As Integer)
        Try
            Dim i As Integer

            Dim Datei As IO.StreamWriter 'Dateihandhabung
            ' CreateText replaces any earlier job list from its start.
            Datei = IO.File.CreateText(gui.programmverz & "\current_jobs.xml")

            Datei.WriteLine("<waiting_jobs>")
            For i = 0 To gui.list_of_waiting_jobs.Count - 1

                gui.list_of_waiting_jobs(i).write_job(Datei)
            Next i
            Datei.WriteLine("</waiting_jobs>")

            Datei.WriteLine("<running_jobs>")
            For i = 0 To gui.list_of_running_jobs.Count - 1

                gui.list_of_running_jobs(i).write_job(Datei)
            Next i
            Datei.WriteLine("</running_jobs>")

            ' The thread count is a single line, so read_jobs finds it with one tag search.
            Datei.WriteLine("<threads>" & threads & "</threads>")

            Datei.Close()
        Catch e As Exception
            ' As with the log, a failure shows a status bar warning and the queue goes on.
            gui.StatusBar.Text = "Warning: Error writing job list"
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the waiting and running lists and gui.threads from current_jobs.xml, appending to
    ''' whatever the lists already hold. There is no Try here, so a missing or malformed file raises
    ''' to the caller.
    ''' </summary>
    Public Sub read_jobs(ByVal gui As Form_GUI)
        Dim Datei As IO.StreamReader 'Dateihandhabung
        Dim FileZeile As String
        Dim waiting_j As Boolean

        ' Jobs count as waiting until the <running_jobs> line is seen; every later </job> goes to
        ' the running list.
        waiting_j = True

        Datei = IO.File.OpenText(gui.programmverz & "\current_jobs.xml")

        ' aktuell_job and aktuell_stage carry the job and stage being built across loop passes; a
        ' </stage> or </job> line before any <job> would meet Nothing.
        Dim aktuell_job As Job = Nothing
        Dim aktuell_stage As Stage = Nothing

        While Not Datei.Peek = -1

            FileZeile = Datei.ReadLine
            If InStr(FileZeile, "<running_jobs>") <> 0 Then
                waiting_j = False
            End If

            If InStr(FileZeile, "<job>") <> 0 Then
                ' After <job>, the next lines must hold the fields in exactly this order, because
                ' each read takes the next line whatever tag it has.
                aktuell_job = New Job

                FileZeile = Datei.ReadLine
                ' Each field is cut from between its tags; e.g. for "
                ' <filename>car.pc</filename>", "<filename>" is at 3, so the start is 3+10=13,
                ' "</filename>" is at 19, and the length 19-3-10=6 gives "car.pc". A missing tag
                ' gives a wrong cut or an exception from Mid.
                aktuell_job.filename = Mid(FileZeile, InStr(FileZeile, "<filename>") + 10, InStr(FileZeile, "</filename>") - InStr(FileZeile, "<filename>") - 10)
                FileZeile = Datei.ReadLine
                aktuell_job.filepath = Mid(FileZeile, InStr(FileZeile, "<filepath>") + 10, InStr(FileZeile, "</filepath>") - InStr(FileZeile, "<filepath>") - 10)
                FileZeile = Datei.ReadLine
                aktuell_job.project_type = Mid(FileZeile, InStr(FileZeile, "<project_type>") + 14, InStr(FileZeile, "</project_type>") - InStr(FileZeile, "<project_type>") - 14)
                FileZeile = Datei.ReadLine
                aktuell_job.max_iterations = Convert.ToInt32(Mid(FileZeile, InStr(FileZeile, "<max_iterations>") + 16, InStr(FileZeile, "</max_iterations>") - InStr(FileZeile, "<max_iterations>") - 16))
                FileZeile = Datei.ReadLine
                aktuell_job.optional_arguments = Mid(FileZeile, InStr(FileZeile, "<optional_arguments>") + 20, InStr(FileZeile, "</optional_arguments>") - InStr(FileZeile, "<optional_arguments>") - 20)
                FileZeile = Datei.ReadLine
                aktuell_job.status = Mid(FileZeile, InStr(FileZeile, "<status>") + 8, InStr(FileZeile, "</status>") - InStr(FileZeile, "<status>") - 8)
                FileZeile = Datei.ReadLine
                aktuell_job.start_time = Convert.ToDateTime(Mid(FileZeile, InStr(FileZeile, "<start_time>") + 12, InStr(FileZeile, "</start_time>") - InStr(FileZeile, "<start_time>") - 12))
                FileZeile = Datei.ReadLine
                aktuell_job.progression = Convert.ToDouble(Mid(FileZeile, InStr(FileZeile, "<progression>") + 13, InStr(FileZeile, "</progression>") - InStr(FileZeile, "<progression>") - 13))
                FileZeile = Datei.ReadLine
                aktuell_job.current_stage = Mid(FileZeile, InStr(FileZeile, "<current_stage>") + 15, InStr(FileZeile, "</current_stage>") - InStr(FileZeile, "<current_stage>") - 15)
                FileZeile = Datei.ReadLine
                ' The line after current_stage is read and thrown away; nr_first_stage is expected
                ' on the line after it.
                FileZeile = Datei.ReadLine
                aktuell_job.nr_first_stage = Convert.ToInt32(Mid(FileZeile, InStr(FileZeile, "<nr_first_stage>") + 16, InStr(FileZeile, "</nr_first_stage>") - InStr(FileZeile, "<nr_first_stage>") - 16))

            End If

            ' After a job header the loop goes on testing that header's last line, which matches
            ' none of these tags, so stages are picked up on the lines that follow.
            If InStr(FileZeile, "<stage>") <> 0 Then
                aktuell_stage = New Stage
                ' A stage reads its nine fields in fixed order, in the same way as the job header.
                FileZeile = Datei.ReadLine
                aktuell_stage.stagename = Mid(FileZeile, InStr(FileZeile, "<stagename>") + 11, InStr(FileZeile, "</stagename>") - InStr(FileZeile, "<stagename>") - 11)
                FileZeile = Datei.ReadLine
                aktuell_stage.stage_id = Convert.ToInt32(Mid(FileZeile, InStr(FileZeile, "<stage_id>") + 10, InStr(FileZeile, "</stage_id>") - InStr(FileZeile, "<stage_id>") - 10))
                FileZeile = Datei.ReadLine
                aktuell_stage.solvertype = Mid(FileZeile, InStr(FileZeile, "<solvertype>") + 12, InStr(FileZeile, "</solvertype>") - InStr(FileZeile, "<solvertype>") - 12)
                FileZeile = Datei.ReadLine
                aktuell_stage.precision = Mid(FileZeile, InStr(FileZeile, "<precision>") + 11, InStr(FileZeile, "</precision>") - InStr(FileZeile, "<precision>") - 11)
                FileZeile = Datei.ReadLine
                aktuell_stage.nr_states = Convert.ToInt32(Mid(FileZeile, InStr(FileZeile, "<nr_states>") + 11, InStr(FileZeile, "</nr_states>") - InStr(FileZeile, "<nr_states>") - 11))
                FileZeile = Datei.ReadLine
                aktuell_stage.cores = Convert.ToInt32(Mid(FileZeile, InStr(FileZeile, "<cores>") + 7, InStr(FileZeile, "</cores>") - InStr(FileZeile, "<cores>") - 7))
                FileZeile = Datei.ReadLine
                aktuell_stage.is_implicit = Convert.ToBoolean(Mid(FileZeile, InStr(FileZeile, "<is_implicit>") + 13, InStr(FileZeile, "</is_implicit>") - InStr(FileZeile, "<is_implicit>") - 13))
                FileZeile = Datei.ReadLine
                aktuell_stage.time = Mid(FileZeile, InStr(FileZeile, "<time>") + 6, InStr(FileZeile, "</time>") - InStr(FileZeile, "<time>") - 6)
                FileZeile = Datei.ReadLine
                aktuell_stage.is_first = Convert.ToBoolean(Mid(FileZeile, InStr(FileZeile, "<is_first>") + 10, InStr(FileZeile, "</is_first>") - InStr(FileZeile, "<is_first>") - 10))
                ' The stage is linked back to the job here, but it joins the job's stage list only
                ' when its </stage> line arrives.
                aktuell_stage.job = aktuell_job

            End If
            If InStr(FileZeile, "</stage>") <> 0 Then
                aktuell_job.add_stage(aktuell_stage)
            End If
            If InStr(FileZeile, "</job>") <> 0 Then

                ' The list is chosen by where the job's block sits in the file, not by its status
                ' field.
                If waiting_j Then
                    gui.list_of_waiting_jobs.Add(aktuell_job)

                Else
                    gui.list_of_running_jobs.Add(aktuell_job)
                End If
            End If
            If InStr(FileZeile, "<threads>") <> 0 Then
                ' The thread count is cut from between its tags, as for the job fields, and
                ' overwrites gui.threads.
                gui.threads = Convert.ToInt32(Mid(FileZeile, InStr(FileZeile, "<threads>") + 9, InStr(FileZeile, "</threads>") - InStr(FileZeile, "<threads>") - 9))

            End If

        End While

        Datei.Close()

    End Sub

End Module
