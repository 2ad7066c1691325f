Imports System.IO

Partial Public Class Form_GUI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This checks the picked model for a running job and existing results, then loads its stages
    ''' into ListBox_Job.
    ''' </summary>
    Private Sub Button_Pickpre_Click(sender As Object, e As EventArgs) Handles Button_Pickpre.Click

        Dim Filename_pre As String
        Dim Filename_prestate_in As String
        Dim Filename_prestate_out As String
        Dim Path_pre As String
        Dim File_ergebnis1 As String
        Dim File_ergebnis2 As String
        Dim i As Integer

        Dim openFiledialog_pre As New OpenFileDialog

        ' "*opt_inp" has no dot, so any name ending in opt_inp is offered.
        openFiledialog_pre.Filter = "Valid Project files (*.p*)|*.pre;*.pc;*opt_inp"
        openFiledialog_pre.Title = "File selection - PAM-STAMP and PAM-CRASH"

        'Open File ... input file decks 
        If openFiledialog_pre.ShowDialog = Windows.Forms.DialogResult.OK Then       ' und wenn auf Open Button geclickt wurde
            'Namen und Pfad speichern
            ' Under Mono the dialog gives "/dir/model.pre": the program and MONO_IOMAP take "\".
            openFiledialog_pre.FileName = Replace(openFiledialog_pre.FileName, "/", "\")

            'liest den Filenamen (ohne den ganzen Pfad) aus
            Filename_pre = Microsoft.VisualBasic.Right(openFiledialog_pre.FileName, Len(openFiledialog_pre.FileName) - InStrRev(openFiledialog_pre.FileName, "\"))

            'liest den Pfad des Files aus (als String)
            Path_pre = Microsoft.VisualBasic.Left(openFiledialog_pre.FileName, InStrRev(openFiledialog_pre.FileName, "\") - 1)

            ' This is used only for .pre files. "model.pre" gives "model*.res".
            Filename_prestate_in = Microsoft.VisualBasic.Left(Filename_pre, Len(Filename_pre) - 4) & "*.res"
            Filename_prestate_out = ""
            File_ergebnis2 = ""

            If InStr(Filename_pre, ".pc") > 0 Then
                ' "model.pc" gives "model*.DSY" and "model*_RESULT.erfh5".
                Filename_prestate_out = Microsoft.VisualBasic.Left(Filename_pre, Len(Filename_pre) - 3) & "*.DSY"
                File_ergebnis2 = Microsoft.VisualBasic.Left(Filename_pre, Len(Filename_pre) - 3) & "*_RESULT.erfh5"
            End If

            If InStr(Filename_pre, ".opt_inp") > 0 Then
                ' "run.opt_inp" gives "run*.opt_out" and "run*_outifo.lis".
                Filename_prestate_out = Microsoft.VisualBasic.Left(Filename_pre, Len(Filename_pre) - 8) & "*.opt_out"
                File_ergebnis2 = Microsoft.VisualBasic.Left(Filename_pre, Len(Filename_pre) - 8) & "*_outifo.lis"
            End If


            If InStr(Filename_pre, ".pre") > 0 Then
                File_ergebnis1 = Path_pre & "\" & Microsoft.VisualBasic.Left(Filename_pre, Len(Filename_pre) - 4) & ".out"  'Ergebnis1 wenn Datei = pre, ist es zB. CRCRPB89_18000.out
            ElseIf InStr(Filename_pre, ".pc") > 0 Then
                File_ergebnis1 = Path_pre & "\" & Microsoft.VisualBasic.Left(Filename_pre, Len(Filename_pre) - 3) & ".out"  'Ergebnis1 wenn Datei = pc, ist es zB. CRCRPC17.out
            Else
                ' Any name without ".pre" or ".pc" is treated as opt_inp here.
                File_ergebnis1 = Path_pre & "\" & Microsoft.VisualBasic.Left(Filename_pre, Len(Filename_pre) - 8) & "_outifo.lis"   'Ergebnis1 wenn Datei = opt_inp, ist es zb. virtension_prestress_outinfo.lis
            End If

            Try
                'wenn die Ergebnisdatei nicht geöffnet werden kann, ist der Lauf noch aktiv
                If Dir(File_ergebnis1) <> "" Then
                    Dim fs As StreamWriter
                    ' AppendText opens the existing result file for writing and closes it again
                    ' without writing anything, so its content stays the same. If the solver still
                    ' holds the file open, the open fails and the Catch below reports the model as
                    ' running.
                    fs = File.AppendText(File_ergebnis1)
                    fs.Close()
                    fs = Nothing
                End If


            Catch ex As Exception
                ' Any exception while opening the file leads to this message, not only a lock.
                MsgBox("The chosen model '" & Filename_pre & "' is already running." & vbCr & "Please choose another simulation model.", MsgBoxStyle.Information, "LORRITOR Queuing-System")
                Exit Sub
            End Try

            If InStr(Filename_pre, ".pre") > 0 Then
                If Dir(Path_pre & "\" & Filename_prestate_in) <> "" Then
                    If MsgBoxResult.Yes = MsgBox("There are existing results for the chosen model '" & Filename_pre & "'." & vbCr & "The results will be overwritten. Do you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "LORRITOR Queuing-System") Then

                    Else
                        ' Only No leaves. The list and job_in_definition keep the previous job.
                        Exit Sub
                    End If
                End If
            End If

            If InStr(Filename_pre, ".pc") > 0 Then
                If Dir(Path_pre & "\" & Filename_prestate_out) <> "" Or Dir(Path_pre & "\" & File_ergebnis2) <> "" Then
                    If MsgBoxResult.Yes = MsgBox("There are existing results for the chosen model '" & Filename_pre & "'." & vbCr & "The results will be overwritten. Do you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "LORRITOR Queuing-System") Then

                    Else
                        Exit Sub
                    End If
                End If
            End If

            If InStr(Filename_pre, ".opt_inp") > 0 Then
                If Dir(Path_pre & "\" & Filename_prestate_out) <> "" Or Dir(Path_pre & "\" & File_ergebnis2) <> "" Then
                    If MsgBoxResult.Yes = MsgBox("There are existing results for the chosen model '" & Filename_pre & "'." & vbCr & "The results will be overwritten. Do you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "LORRITOR Queuing-System") Then

                    Else
                        Exit Sub
                    End If
                End If
            End If
        Else
            ' Cancel leaves the job list and job_in_definition unchanged.
            Exit Sub
        End If

        ' This is reached only after OK and after every overwrite question got Yes.
        ' The default optional arguments from the Configuration file come before anything
        ' read_input_file appended, such as " -lic DIST ".
        ListBox_Job.Items.Clear()
        job_in_definition = read_input_file(Path_pre & "\", Filename_pre)
        job_in_definition.optional_arguments = default_opt_arg & job_in_definition.optional_arguments
        'pruefen ob eine Eingabedatei gefunden wurde
        If job_in_definition.nr_stages = 1 AndAlso job_in_definition.stage(1).stagename = "unknown stage" Then
            ' One stage named "unknown stage" is the placeholder that read_input_file returns for
            ' a missing file.
            lblPrefile.Text = "No *.att file found."
            lblPrefile.BackColor = Color.Red
        Else
            If InStr(Filename_pre, ".pre") > 0 Then
                lblPrefile.Text = "Based on att-file"
            End If
            If InStr(Filename_pre, ".pc") > 0 Then
                lblPrefile.Text = "Based on pc-file"
            End If
            If InStr(Filename_pre, ".opt_inp") > 0 Then
                lblPrefile.Text = "Based on opt_inp-file"
            End If
            lblPrefile.BackColor = Color.LightGreen
        End If

        ' Stages are indexed from 1.
        For i = 1 To job_in_definition.nr_stages
            ListBox_Job.Items.Add(job_in_definition.stage(i))
        Next

        'Jobdetails anzeigen   
        With ListBox_Job
            ' A file without stages lists none, and then nothing is selected.
            If .Items.Count > 0 Then .SetSelected(0, True)
        End With

        'diese "Auswahl von unten per Default"  bei den  Radiobuttons festlegen
        RadioButton_unten.Checked = True

    End Sub

    ''' <summary>
    ''' For .pre this reads the matching .att file, and for .pc and .opt_inp it reads the file
    ''' itself. If that file is missing, it returns a placeholder AUTOSTAMP job with one "unknown
    ''' stage", default cores and DP.
    ''' </summary>
    Public Function read_input_file(verzeichnis As String, datei As String) As Job
        Dim returnjob As Job
        Dim fso
        Dim input_file
        Dim Filename As String
        Dim input_line As String

        Dim this_stage As Stage
        Dim first_stage_id As Integer
        Dim this_stage_id As Integer = 0
        Dim pc_stage As Boolean = False

        Dim string_array() As String

        If InStr(datei, ".pre") > 0 Then
            ' "model.pre" gives "model.att".
            Filename = Microsoft.VisualBasic.Left(datei, Len(datei) - 4) & ".att"
        Else
            Filename = datei
        End If

        'pruefen ob die att datei (für pre und pc überhaupt existiert) kein file = kein simulationslauf = return empty job ...
        If Dir(verzeichnis & "\" & Filename) <> "" Then

            'returnjob initialisieren
            returnjob = New Job
            returnjob.filename = datei
            returnjob.filepath = verzeichnis

            If InStr(datei, ".pc") > 0 Then
                returnjob.project_type = "CRASH"
            End If

            If InStr(datei, ".opt_inp") > 0 Then
                returnjob.project_type = "OPT"
            End If

            If InStr(datei, ".pre") > 0 Then
                returnjob.project_type = "AUTOSTAMP"
            End If

            ' This resets the form-level time.
            time = 0

            'öffnet die Eingabedatei zum Lesen
            fso = CreateObject("Scripting.FileSystemObject")

            ' In FileSystemObject, 1 opens the file for reading, and 0 means it is not created
            ' when missing.
            input_file = fso.OpenTextFile(verzeichnis & "\" & Filename, 1, 0)

            ' This first line is read and never tested, because the loop reads the next line
            ' before it checks anything.
            input_line = Trim(input_file.readline())

            ' The branches below may read an extra line (DEF_SOLVER without "=", STAGE, host/task).
            ' That extra line is not checked against the other patterns in the same pass.
            Do While (Not input_file.AtEndOfStream)

                input_line = Trim(input_file.readline())
                '--------------------------------------------------------------------------------------------------------- PRE
                If InStr(datei, ".pre") > 0 Then

                    If InStr(input_line, "DEF_SOLVER") > 0 Then
                        'project_type: "DEF_SOLVER = AUTO" holds it, a DEF_SOLVER line without "=" is followed by it
                        If InStr(input_line, "=") = 0 Then input_line = Trim(input_file.readline())
                        returnjob.project_type = Trim(Mid(input_line, InStr(input_line, "=") + 1, Len(input_line) - InStr(input_line, "=")))
                    End If

                    If InStr(input_line, "FIRST_STAGE_ID =") > 0 Then
                        ' The text after "=" is converted to Integer, so a non-numeric value
                        ' throws.
                        first_stage_id = Trim(Mid(input_line, InStr(input_line, "=") + 1, Len(input_line) - InStr(input_line, "=")))
                        returnjob.nr_first_stage = first_stage_id
                    End If

                    If InStr(input_line, "DEF_STAGE(") > 0 Or InStr(input_line, "DEF_STAGE_CONT(") > 0 Then    'STAGENAMEN

                        this_stage = New Stage
                        ' This takes everything between the "(" and the last character.
                        ' DEF_STAGE(0,0,"Reset",1) gives 0,0,"Reset",1.
                        this_stage.stagename = Mid(input_line, InStr(input_line, "(") + 1, Len(input_line) - InStr(input_line, "(") - 1)
                        this_stage.cores = default_nt                                           'DEFAULT NUMBER OF CORES
                        returnjob.add_stage(this_stage)
                        ' With FIRST_STAGE_ID = 1 the stages get 1, 2, 3 and so on (without it 0, 1,
                        ' 2), so FIRST_STAGE_ID must come before the first DEF_STAGE line.
                        If returnjob.nr_stages = 1 Then                                         'erster durchlauf next stage ist die nr_first_stage
                            this_stage_id = first_stage_id
                        Else
                            this_stage_id = this_stage_id + 1
                        End If

                        this_stage.stage_id = this_stage_id


                    End If

                    If InStr(input_line, "CALCULATION_TYPE = IMPLICIT") > 0 Or InStr(input_line, "CALCULATION_TYPE = ADVANCED_IMPLICIT") > 0 Then
                        ' This applies to the stage opened by the latest DEF_STAGE line.
                        this_stage.is_implicit = True
                    End If

                    If InStr(input_line, "STATES_TOTAL_NUMBER =") > 0 Or InStr(input_line, "STATES_:_TOTAL_NUMBER =") > 0 Then
                        this_stage.nr_states = Trim(Mid(input_line, InStr(input_line, "=") + 1, Len(input_line) - InStr(input_line, "=")))
                    End If
                    'Wenn PRE erst mit dem Form aufgebaut ist: 
                    'DEF_STAGE(0,0,"Reset",1)                                  / DEF_STAGE(process,rerun_process,comment,linked_to_previous_stage)
                    '    CALCULATION_TYPE = IMPLICIT
                    '    [...]
                    '    STATES_TOTAL_NUMBER =12

                    'Wenn das PRE mit den jobs eingelesen wird (File / Open Model  / File Type "job batch" )
                    'DEF_SOLVER = AUTO 
                    'FIRST_STAGE_ID = 1
                    'DEF_STAGE(0, 0, "Loading", 0)                               - Für den ersten Stage
                    'DEF_STAGE_CONT(0, 0, " ", 1) = "Reset"                      - Für alle weiteren
                    'CALCULATION_TYPE = IMPLICIT
                    '    [...]
                    'STATES_:_TOTAL_NUMBER = 24

                    '--------------------------------------------------------------------------------------------------------- PC
                ElseIf InStr(datei, ".pc") > 0 Then

                    'in neustem pam_crash sollte das "SOLVER IMPLICIT" vor der ersten "stage" stehen
                    'SOLVER ......PC
                    'STAGE / 10, 1200, 40
                    '(optional) NCPU / 8, 2 nehm ich default, brauche ich nicht
                    'PRESMAL = ASR / 1, 999999999, 100000, 10000, 1000, 1

                    If InStr(input_line, "SOLVER ") > 0 Then
                        ' Position 7 is absolute, so "SOLVER" must open the trimmed line. "SOLVER
                        ' IMPLICIT" gives "IMPLICIT".
                        returnjob.project_type = Trim(Mid(input_line, 7, Len(input_line)))
                    End If

                    If InStr(input_line, "MSTAGE") > 0 Then
                        ' Once MSTAGE is seen, pc_stage stays True for the rest of the file.
                        ' Earlier STAGE lines are not taken, and the ANALYSIS and TITLE branches
                        ' stop creating or renaming stages.
                        pc_stage = True
                    End If

                    ' Only a line that opens with "STAGE / " matches here, not "MSTAGE / ".
                    If InStr(input_line, "STAGE / ") = 1 And pc_stage Then
                        this_stage = New Stage
                        returnjob.add_stage(this_stage)
                        ' The text after "STAGE / " is split on blanks, and the first token is
                        ' converted to the stage id.
                        string_array = Split(Trim(Mid(input_line, 8, Len(input_line))), " ")
                        this_stage.stage_id = string_array(0)
                        ' The line after STAGE holds the name. Its first four characters are
                        ' dropped, and inner blanks are kept.
                        input_line = Trim(input_file.readline())
                        this_stage.stagename = Trim(Mid(input_line, 5, Len(input_line)))                'PRESTRESS können ein leerzeichen haben, das muss jedenfalls bleiben
                        this_stage.cores = default_nt                                                   'DEFAULT VALUE
                    End If

                    If InStr(input_line, "ANALYSIS ") > 0 And Not pc_stage Then
                        this_stage = New Stage
                        returnjob.add_stage(this_stage)
                        ' Without MSTAGE, every ANALYSIS line opens a new stage with id 1. Its
                        ' name comes from a later TITLE line.
                        this_stage.stage_id = 1
                        this_stage.stagename = ""
                        this_stage.cores = default_nt                                                   'DEFAULT VALUE
                    End If

                    If InStr(input_line, "TITLE / ") > 0 And Not pc_stage Then
                        ' "TITLE / Crash run" gives "Crash run".
                        this_stage.stagename = Trim(Mid(input_line, 8, Len(input_line)))
                    End If

                    If InStr(input_line, "ANALYSIS ") > 0 And InStr(input_line, "IMPLICIT") > 0 Then
                        this_stage.is_implicit = True
                    End If


                    'needed to check DIST or SMP
                    'PLY   / INTERNAL_PRE_LOADING, 0, 4,,, 9,  IGNORE, 0, 0, 0, 0
                    If InStr(input_line, "PLY   / ") > 0 Then
                        'hier müssen die fixen Positionen in der Zeile übereinstimmen. Pos 17, und 8 Zeichen lang. oder blanks
                        If Val(Mid(input_line, 17, 8)) = 9 Then  ' the interactive license type must be 9 corrsonding to PLY_SPM_MPP_DP....           
                            ' This is appended once for each matching PLY line.
                            returnjob.optional_arguments = returnjob.optional_arguments & " -lic DIST "
                        End If
                    End If

                    '--------------------------------------------------------------------------------------------------------- OPT
                ElseIf InStr(datei, ".opt_inp") > 0 Then

                    If InStr(input_line, "host") > 0 And InStr(input_line, "task") > 0 Then

                        this_stage = New Stage
                        returnjob.add_stage(this_stage)
                        ' The name starts two characters after "=", so it may contain blanks.
                        this_stage.stagename = Mid(input_line, InStr(input_line, "=") + 2, Len(input_line))          'das mit den blanks geht nicht... weil, leerzeichen dürfen im stagenamen auch sein (zb Hat Effusionsraten geändert, dh nach dem "Hat" gehts los mit dem name  

                        '------------------------------------------------------------ alle (4) werte auslesen von den stages und stagename vereinbaren
                        input_line = Trim(input_file.readline())
                        If InStr(input_line, "SOLVER_PRECISION|DOUBLE") Then this_stage.precision = "DP"
                        If InStr(input_line, "SOLVER_PRECISION|SINGLE") Then this_stage.precision = "SP"

                        If InStr(input_line, "SOLVER_TYPE|DMP") Then this_stage.solvertype = "DMP"
                        If InStr(input_line, "SOLVER_TYPE|SMP") Then this_stage.solvertype = "SMP"
                        If InStr(input_line, "SOLVER_TYPE|MONO") Then this_stage.solvertype = "MONO"

                        If InStr(input_line, "PROC_COUNT|") Then
                            ' The value lies between "PROC_COUNT|" (11 characters) and the next
                            ' "|", so "PROC_COUNT|8|" gives 8. A closing "|" must follow the
                            ' value.
                            this_stage.cores = Mid(input_line, InStr(input_line, "PROC_COUNT|") + 11, InStr(InStr(input_line, "PROC_COUNT|") + 11, input_line, "|") - (InStr(input_line, "PROC_COUNT|") + 11))
                        Else 'PROC_COUNT ist optional (für opt cores gilt default 1)...
                            this_stage.cores = 1
                        End If
                        ' This reads the settings line fetched above, not the host/task line.
                        If InStr(input_line, "iterations.max_count") > 0 Then
                            returnjob.max_iterations = Mid(input_line, InStr(input_line, "=") + 2, Len(input_line))          'das mit den blanks dürfte hier passen, weil die Zahl muss nach einem Leerzeichen anfangen
                        End If
                    End If
                End If
            Loop

            input_file.Close()
            input_file = Nothing
            fso = Nothing

        Else

            returnjob = New Job
            returnjob.filename = datei
            returnjob.filepath = verzeichnis
            ' The placeholder job always has exactly one stage.
            returnjob.project_type = "AUTOSTAMP"
            this_stage = New Stage
            this_stage.stagename = "unknown stage"
            this_stage.cores = default_nt
            this_stage.precision = "DP"
            returnjob.add_stage(this_stage)

        End If

        read_input_file = returnjob

    End Function


    Private Sub ListBox_Job_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_Job.DrawItem

        If e.Index < 0 Then                                                 ' NOTE: Handle case of index=-1 (may occur with an empty listbox)
            Exit Sub
        End If

        Dim currentStage As Stage = ListBox_Job.Items(e.Index)
        ' Both lists draw with ListBox_Joblist's font, so their rows look the same.
        Dim font As Font = ListBox_Joblist.Font
        Dim brush As SolidBrush = New SolidBrush(e.ForeColor)
        e.DrawBackground()
        Dim graphics As System.Drawing.Graphics = e.Graphics

        If currentStage.is_first Then
            ' The third RectangleF argument is a width, so each text stays in its column. The
            ' columns start at 0, 392, 692, 732, 772, 810 and 910. Only the first stage of a job
            ' shows the path, which already ends in "\".
            graphics.DrawString(currentStage.job.filepath & currentStage.job.filename, font, brush, New System.Drawing.RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.X + 392, e.Bounds.Height))   'set a width for every single string	
        Else
            graphics.DrawString("", font, brush, New System.Drawing.RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.X + 392, e.Bounds.Height))   'set a width for every single string
        End If

        graphics.DrawString(currentStage.stagename, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 392, e.Bounds.Y, 300, e.Bounds.Height))
        graphics.DrawString(currentStage.solvertype, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 692, e.Bounds.Y, 40, e.Bounds.Height))
        graphics.DrawString(currentStage.precision, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 732, e.Bounds.Y, 40, e.Bounds.Height))
        graphics.DrawString(currentStage.cores, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 772, e.Bounds.Y, 40, e.Bounds.Height))
        graphics.DrawString(currentStage.job.project_type, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 810, e.Bounds.Y, 92, e.Bounds.Height))
        graphics.DrawString(currentStage.job.optional_arguments, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 910, e.Bounds.Y, 140, e.Bounds.Height))
        ' The time is drawn 30 pixels left of the right edge, without a clipping rectangle.
        graphics.DrawString(currentStage.time, font, brush, e.Bounds.X + e.Bounds.Width - 30, e.Bounds.Y)


        graphics = Nothing
        ' Only the brush is created here. The Graphics belongs to the event args and is left
        ' alone.
        brush.Dispose()
    End Sub

    Private Sub ListBox_Joblist_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox_Joblist.DrawItem

        If e.Index < 0 Then                                                 ' NOTE: Handle case of index=-1 (may occur with an empty listbox)
            Exit Sub
        End If

        Dim currentStage As Stage = ListBox_Joblist.Items(e.Index)
        Dim font As Font = ListBox_Joblist.Font
        Dim brush As SolidBrush = New SolidBrush(e.ForeColor)
        e.DrawBackground()
        Dim graphics As System.Drawing.Graphics = e.Graphics

        If currentStage.is_first Then
            graphics.DrawString(currentStage.job.filepath & currentStage.job.filename, font, brush, New System.Drawing.RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.X + 392, e.Bounds.Height))   'set a width for every single string	
        Else
            graphics.DrawString("", font, brush, New System.Drawing.RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.X + 392, e.Bounds.Height))   'set a width for every single string
        End If

        graphics.DrawString(currentStage.stagename, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 392, e.Bounds.Y, 300, e.Bounds.Height))
        graphics.DrawString(currentStage.solvertype, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 692, e.Bounds.Y, 40, e.Bounds.Height))
        graphics.DrawString(currentStage.precision, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 732, e.Bounds.Y, 40, e.Bounds.Height))
        graphics.DrawString(currentStage.cores, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 772, e.Bounds.Y, 40, e.Bounds.Height))
        graphics.DrawString(currentStage.job.project_type, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 810, e.Bounds.Y, 92, e.Bounds.Height))
        graphics.DrawString(currentStage.job.optional_arguments, font, brush, New System.Drawing.RectangleF(e.Bounds.X + 910, e.Bounds.Y, 140, e.Bounds.Height))
        graphics.DrawString(currentStage.time, font, brush, e.Bounds.X + e.Bounds.Width - 30, e.Bounds.Y)


        graphics = Nothing
        brush.Dispose()
    End Sub


    Public Sub update_ListboxJoblist()
        Dim i As Integer
        Dim j As Integer

        ' This flattens every waiting job's stages in queue order, and list_of_waiting_jobs must
        ' be set first.
        ListBox_Joblist.Items.Clear()
        For i = 0 To list_of_waiting_jobs.Count - 1
            For j = 1 To list_of_waiting_jobs(i).nr_stages
                ListBox_Joblist.Items.Add(list_of_waiting_jobs(i).stage(j))
            Next
        Next
    End Sub


End Class
