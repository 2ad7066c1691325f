' Prepares the main form when it loads. It finds the program directory, makes sure a helper
' documentation script and the GUI hand-off batch exist, and starts a fresh log file. It reads
' Configuration.cfg into shared form-level settings, then enables or disables menu items, buttons
' and the Linux option based on what was configured. Last, it offers to reload and restart any job
' list saved from a previous run.
Imports System.IO

Partial Public Class Form_GUI
    Inherits System.Windows.Forms.Form

    Private Sub Form_GUI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ObjWriter, ObjReader, ObjFSO As Object
        Dim input As String
        Dim i, j, k As Integer


        ' The working directory gets a trailing backslash so every later path can be built by
        ' plain concatenation. The batch folder defaults to this directory unless
        ' GUI_BATCH_DIRECTORY overrides it.
        programmverz = System.IO.Directory.GetCurrentDirectory & "\"

        gui_batch = programmverz

        ' If the executable is not in the working directory, the install folder is taken from an
        ' environment variable instead. If that variable is unset, Environ returns an empty
        ' string, so programmverz ends up as just "\".
        If Dir(programmverz & "LORRITOR Queuing-System.exe") = "" Then
            programmverz = Environ("LORRITOR_QUEUINGDIR_2p2")
            If Microsoft.VisualBasic.Strings.Right(programmverz, 1) <> "\" Then programmverz = programmverz & "\"
        End If

        ' Dir returns an empty string for a missing file, so a length of one or less means the
        ' script must be created. An existing script is left untouched.
        If Len(Dir(programmverz & "Show documentation.cmd")) <= 1 Then
            ObjFSO = CreateObject("Scripting.FileSystemObject")
            ObjWriter = ObjFSO.CreateTextFile(programmverz & "Show documentation.cmd")
            ObjWriter.Writeline("@echo off")
            ObjWriter.Writeline("call ""LORRITOR_Queuing-System_Documentation_2.6.pdf""")
            ObjWriter.Close()
            ObjWriter = Nothing
            ObjFSO = Nothing
        End If

        'Logfile anlegen bzw ueberschreiben

        ObjFSO = CreateObject("Scripting.FileSystemObject")
        ' The True argument overwrites any earlier log, so each start begins with only this
        ' banner.
        ObjWriter = ObjFSO.CreateTextFile(programmverz & "LORRITOR Queuing-System.log", True)
        ObjWriter.Writeline("#####################")
        ObjWriter.Writeline("#                   #")
        ObjWriter.Writeline("#     Log-File      #")
        ObjWriter.Writeline("#                   #")
        ObjWriter.Writeline("#####################")
        ObjWriter.Close()

        ObjWriter = Nothing
        ObjFSO = Nothing

        'Standardvalues:
        number_of_cores = 1
        ' These defaults stay in force for any key that the configuration file does not contain.
        number_of_lics = 1
        default_nt = 1
        queue_sleep = 5000
        timeout = 1

        'Configuration-File einlesen :

        ObjFSO = CreateObject("Scripting.FileSystemObject")
        ObjReader = ObjFSO.OpenTextFile(programmverz & "Configuration.cfg")

        i = 0
        j = 0
        k = 0

        ' Each line is trimmed, and lines starting with "#" are skipped. Every key test is an
        ' independent substring match, so a line feeds every setting whose key it contains. For
        ' single-value keys, the value is everything after the first "|": with "NUMBER_OF_CORES |
        ' 8", the pipe is at 17, so Mid takes " 8" from position 18, which trims to "8". A key
        ' that appears more than once keeps its last value.
        Do While ObjReader.AtEndOfStream <> True

            input = Trim(ObjReader.readline)
            If Microsoft.VisualBasic.Strings.Left(input, 1) <> "#" Then

                If InStr(input, "NUMBER_OF_CORES") > 0 Then
                    number_of_cores = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "NUMBER_OF_LICENSES") > 0 Then
                    number_of_lics = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "DEFAULT_NUMBER_OF_THREADS") > 0 Then
                    default_nt = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "QUEUE_MAIL_MESSAGE") > 0 Then
                    If Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|"))) = "YES" Then
                        MenuItem_Mail.Checked = True
                    End If
                End If

                If InStr(input, "QUEUE_MAIL_SMTP") > 0 Then
                    smtp = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "QUEUE_MAIL_ADRESS") > 0 Then

                    ' Mail entries are stored from index 1 upward. The count j is checked later to
                    ' decide whether mail can be offered.
                    j = j + 1
                    ReDim Preserve mail(2, j)
                    ' Two-field keys split on the first and last "|". With "KEY|a|b", the first
                    ' pipe is at 4 and the last at 6, so the name is Mid(5, 1) = "a" and the
                    ' address is Mid(7, 1) = "b".
                    mail(1, j) = Trim(Mid(input, InStr(input, "|") + 1, InStrRev(input, "|") - InStr(input, "|") - 1))
                    mail(2, j) = Trim(Mid(input, InStrRev(input, "|") + 1, Len(input) - (InStrRev(input, "|"))))

                End If

                If InStr(input, "PAM-CRASH_SOLVER_NOR") > 0 Then
                    solver_crash_nor = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "PAM-FORM_SOLVER_NOR") > 0 Then
                    solver_form_nor = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "WINDOWS_SOLVER_NOR") > 0 Then
                    solver_stamp_nor = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "WINDOWS_SOLVER_LINEAR") > 0 Then
                    solver_stamp_lin = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "WINDOWS_SOLVER_OPTI") > 0 Then
                    solver_stamp_opt = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "QUEUE_SLEEP_TIME") > 0 Then
                    queue_sleep = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "WINDOWS_NETWORKDRIVE") > 0 Then
                    ' Network drives collect in windows_netpath from index 1, one entry per
                    ' matching line.
                    i = i + 1
                    ReDim Preserve windows_netpath(i)
                    windows_netpath(i) = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "WINDOWS_NETHOSTS") > 0 Then

                    k = k + 1
                    ReDim Preserve windows_netzhosts(3, k)

                    ' input is cut down to the part after the key, so the remaining checks in this
                    ' iteration test the shortened text. For "KEY|x|y|z" the remainder is "x|y|z".
                    ' The three fields come from before the first pipe, between the pipes, and
                    ' after the last pipe: "x", "y" and "z".
                    input = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                    windows_netzhosts(1, k) = Trim(Mid(input, 1, InStr(input, "|") - 1))
                    windows_netzhosts(2, k) = Trim(Mid(input, InStr(input, "|") + 1, InStrRev(input, "|") - InStr(input, "|") - 1))
                    windows_netzhosts(3, k) = Trim(Mid(input, InStrRev(input, "|") + 1, Len(input) - InStrRev(input, "|")))

                End If

                If InStr(input, "LINUX_SOLVERALIAS_STAMP") > 0 Then
                    solver_linux_stamp_nor = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "LINUX_SOLVERALIAS_CRASH") > 0 Then
                    solver_linux_crash_nor = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "LINUX_SOLVERALIAS_FORM") > 0 Then
                    solver_linux_form_nor = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "LINUX_SOLVERALIAS_OPTI") > 0 Then
                    solver_linux_stamp_opt = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "LINUX_SOLVERALIAS_LINEAR") > 0 Then
                    solver_linux_stamp_lin = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "WINDOWS_SCRIPTEXPORT_DIR") > 0 Then
                    windows_exportdir = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "LINUX_FOLDER_EQUIVALENCES") > 0 Then
                    ' The Windows folder comes from between the outer pipes and the Linux folder
                    ' from after the last pipe.
                    folder_quiv_win = Trim(Mid(input, InStr(input, "|") + 1, InStrRev(input, "|") - InStr(input, "|") - 1))
                    folder_quiv_linux = Trim(Mid(input, InStrRev(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "TIMEOUT") > 0 Then
                    timeout = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                ' A nonzero InStr result converts to True, so these two tests act like the "> 0"
                ' tests above.
                If InStr(input, "DEFAULT_OPT_ARGUMENT") Then
                    default_opt_arg = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                End If

                If InStr(input, "GUI_BATCH_DIRECTORY") Then
                    gui_batch = Trim(Mid(input, InStr(input, "|") + 1, Len(input) - InStr(input, "|")))
                    ' A trailing backslash is enforced, just as for programmverz, because the file
                    ' name is appended directly.
                    If Microsoft.VisualBasic.Strings.Right(gui_batch, 1) <> "\" Then gui_batch = gui_batch & "\"
                End If

            End If

        Loop

        ObjReader.Close()
        ObjReader = Nothing
        ObjFSO = Nothing

        ' Erzeugen einer Batch, die die Datei queuestart.txt mit Standard-PAM-QUEUE
        ' Parametern füllt. Diese Datei wird zur Uebergabe der Jobs von der GUI an
        ' das Queuing-System benoetigt

        If Len(Dir(gui_batch & "lorritor_queue_from_gui.bat")) <= 1 Then

            ' The generated batch writes queuestart.txt in its own folder, since %~dp0 expands to
            ' the batch's directory. That file is how jobs pass from the GUI to the queue. The
            ' first echo uses ">" to truncate the file, and the later echoes use ">>" to append,
            ' giving eight lines in a fixed order. "echo." prints an empty line rather than the
            ' echo status when a variable is empty, so the line count stays fixed.
            ObjFSO = CreateObject("Scripting.FileSystemObject")
            ObjWriter = ObjFSO.CreateTextFile(gui_batch & "lorritor_queue_from_gui.bat")

            ObjWriter.Writeline("SET mypath=%~dp0")
            ObjWriter.Writeline("SET out_file=%mypath%queuestart.txt")
            ObjWriter.Writeline("echo.%PAMPARAM_HOSTNAME%> ""%out_file%""")
            ObjWriter.Writeline("echo.%PAMPARAM_NBPROC%>> ""%out_file%""")
            ObjWriter.Writeline("echo.%PAMPARAM_INPUT%>> ""%out_file%""")
            ObjWriter.Writeline("echo.%PAMPARAM_OUTPUT%>> ""%out_file%""")
            ObjWriter.Writeline("echo.%PAMPARAM_WORKDIR%>> ""%out_file%""")
            ObjWriter.Writeline("echo.%PAMPARAM_OPTARGS% %PAMPARAM_OPTARGSMAIN%>> ""%out_file%""")
            ObjWriter.Writeline("echo.%PAMPARAM_CMDLINE%>> ""%out_file%""")
            ObjWriter.Writeline("echo.%PAMPARAM_SOLVERPARA%>> ""%out_file%""")
            ObjWriter.Close()
            ObjWriter = Nothing
            ObjFSO = Nothing

        End If

        ' Mail can only be switched on when an SMTP server and at least one address were read.
        If smtp <> "" And j > 0 Then
            MenuItem_Mail.Enabled = True
        End If

        ' With a single license or a single core there is nothing to adjust, so both plus and
        ' minus are disabled.
        If number_of_lics = 1 Or number_of_cores = 1 Then
            Button_Plus.Enabled = False
            Button_Minus.Enabled = False
        End If

        ' The Linux option needs all five solver aliases and a folder equivalence. If any of them
        ' is empty, the option is disabled.
        If solver_linux_stamp_nor = "" Or solver_linux_form_nor = "" Or solver_linux_crash_nor = "" Or solver_linux_stamp_opt = "" Or solver_linux_stamp_lin = "" Then
            RadioButton_Linux.Enabled = False
        End If


        If folder_quiv_win = "" Then
            RadioButton_Linux.Enabled = False
        End If


        ' The queue always starts out shown as inactive. It changes only if Queuestart runs below.
        Label_Status.Text = "Queue inactive"
        Label_Status.BackColor = Color.Red

        Dim file_content As String = ""

        'Alte Jobliste einlesen

        If Dir(programmverz & "\current_jobs.xml") <> "" Then

            i = 0

            ' Each "<job>" line counts one job. Each filename is listed under the current count,
            ' cut out between its tags: "<filename>" is 10 characters long, hence the +10 and -10.
            ' For "<filename>a.inp</filename>", the closing tag is at 16, so Mid(11, 5) gives
            ' "a.inp".
            Dim xmlReader As StreamReader = File.OpenText(programmverz & "\current_jobs.xml")
            Do While (xmlReader.Peek() <> -1)
                input = xmlReader.ReadLine()
                If InStr(input, "<job>") <> 0 Then
                    i = i + 1
                End If
                If InStr(input, "<filename>") <> 0 Then
                    file_content = file_content + Convert.ToString(i) + ") " + Mid(input, InStr(input, "<filename>") + 10, InStr(input, "</filename>") - InStr(input, "<filename>") - 10) + vbCrLf
                End If
            Loop
            xmlReader.Close()

            ' The prompt appears only if at least one job was found. A file with no jobs is left
            ' in place and ignored.
            If i > 0 Then

                Dim result As MsgBoxResult = MsgBox("There is a file with jobs from a previous start of the Queuing-System." + vbCrLf + "Should these jobs be loaded and the queue started?" + vbCrLf + vbCrLf + file_content, MsgBoxStyle.YesNo)

                If result = MsgBoxResult.Yes Then
                    ' On Yes, jobs are loaded first, then the job list and running-job views are
                    ' refreshed, and only then is the queue started. On No, the file is deleted so
                    ' the next start does not ask again.
                    read_jobs(Me)
                    update_ListboxJoblist()
                    update_GUI_running_jobs()
                    Queuestart()
                ElseIf result = MsgBoxResult.No Then
                    Kill(programmverz + "\current_jobs.xml")
                End If

            End If

        End If

    End Sub


End Class
