' Turns a comma-separated contact log, grouped by code, into a table with one row per code and one
' cell per band, each cell showing confirmed, worked or not worked, and writes it to ListBox1 and
' to a chosen file. Each start button picks the input and output files through dialogs and then
' calls LoadData; the second button first sets Smaphflag, so the table comes out as
' comma-separated label cells. Button4 builds valueAnswer, which LoadData reads by position as
' placeholder, confirmed mark and QSL marks, unless a config file overrides it. LoadData holds
' each row back in stptrqso with its code in stackjccg and writes it only when the code changes,
' so lines for one code must be adjacent to share a row. Form fields carry all state between these
' calls: dialog paths, the cancel and smartphone flags, and the thirteen band cells.
Imports System.IO
Imports System.IO.Directory
Imports System.Text.Encoding
Imports System.Text


''' <summary>
''' Form whose buttons drive the whole run; one press of a start button reads the log, writes the
''' table and then closes the form.
''' </summary>
Public Class JCCG自動集計
    ''' <summary>
    ''' Output path from the save dialog; LoadData opens it for overwrite, so an existing file is
    ''' replaced.
    ''' </summary>
    Dim pathsave As String
    ''' <summary>
    ''' Shows an open dialog preset to the default export name and stores the chosen file in path;
    ''' on cancel it sets jumpflag to 1 so the calling button ends the program before anything is
    ''' written.
    ''' </summary>
    Private Sub loadFileName()
        'ダイアログボックスのインスタンスを作成
        Dim ofd As New OpenFileDialog()

        '初期表示するファイル名
        ofd.FileName = "D:\qsljccg.csv"
        '初期表示するフォルダ
        ofd.InitialDirectory = "D:\"
        '[ファイルの種類]にフィルタ指定する
        ofd.Filter = "HTMLファイル(*.html;*.htm)|*.html;*.htm|すべてのファイル(*.*)|*.*"
        '前回、指定した[ファイルの種類]が表示されるようにする
        ofd.FilterIndex = 2

        'ダイアログボックスのタイトルを指定する
        ofd.Title = "開くファイルを選択してください"
        'ダイアログボックスを閉じる前に、元のフォルダを記憶するか
        ofd.RestoreDirectory = True
        'ファイルを存在しないファイル名が指定されたとき警告を表示する
        '既定値はTrue
        ofd.CheckFileExists = True
        '存在するパスでないとき警告を表示する
        '既定値はTrue
        ofd.CheckPathExists = True

        'ダイアログボックスを表示する
        If ofd.ShowDialog() = DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイル名を表示する
            Console.WriteLine(ofd.FileName)
        Else
            ' On cancel the preset name is still in ofd.FileName and is copied to path below; the
            ' callers stop on jumpflag before using it.
            jumpflag = 1
        End If
        path = ofd.FileName
    End Sub
    ''' <summary>
    ''' Mirrors loadFileName for the output file and leaves the choice in pathsave.
    ''' </summary>
    Private Sub saveFileName()
        Dim sfd As New SaveFileDialog()
        sfd.FileName = "qsocg.txt"
        ' Smaphflag must be set before this call, as Button3 does, or the text-table name is
        ' offered.
        If Smaphflag = 1 Then
            sfd.FileName = "smafojccg.txt"
        End If
        sfd.InitialDirectory = "D:\"
        sfd.Filter = "HTMLファイル(*.html;*.htm)|*.html;*.htm|すべてのファイル(*.*)|*.*"
        ' FilterIndex 2 selects the all-files entry, so a .txt or .csv name shows in the list.
        sfd.FilterIndex = 2
        sfd.Title = "保存先のファイルを選択してください"
        sfd.RestoreDirectory = True
        ' An existing file prompts here, because LoadData truncates it without asking.
        sfd.OverwritePrompt = True
        sfd.CheckPathExists = True
        If sfd.ShowDialog() = DialogResult.OK Then
            Console.WriteLine(sfd.FileName)
        Else
            ' Cancel works as in loadFileName: the flag makes the calling button end the program.
            jumpflag = 1
        End If
        pathsave = sfd.FileName
    End Sub

    ''' <summary>
    ''' Reads the settings, then walks the log once, merging every line of the same code into one
    ''' row of thirteen band cells, and writes the finished rows to ListBox1 and pathsave.
    ''' </summary>
    Private Sub LoadData()
        ' Optional config file; when present, its first line overrides the text-box settings.
        Dim pathset As String = "D:\cfgjccg.csv"
        Dim spValue As String = ","
        Dim spARY As Char() = spValue.ToCharArray()
        ' Counts lines written since the last column header; it only matters in the text table
        ' without labels.
        Dim counthyouji As Integer = 0
        ' Number of lines read before the stop, shown at the end.
        Dim addcount As Integer = 0
        ' 1 selects label cells (band names such as 1.9 or 14 instead of marks) and turns off the
        ' repeated header.
        Dim settingcfg As Byte = 0
        ' Raw QSL characters that count as confirmed; both are turned into VC1 before the band
        ' cells are set.
        Dim qslMark1 As String = "*"
        Dim qslMark2 As String = "e"
        Dim edgeSep, cfgLine, cellSep As String
        Dim JCCGary(), trqso As String
        Dim cfgReader, logReader As StreamReader
        Dim stSave As StreamWriter
        ' Stands for a contact that has no confirming mark.
        Dim workedMark As String = "W"
        Dim logExists, cfgExists As Boolean
        Dim leng As Integer
        Dim VC1, answer As String

        ' Text-table separators: two spaces at the row's edges and four between cells; label mode
        ' replaces them later.
        edgeSep = Space(2)
        cellSep = Space(4)

        '一覧表　1.9  3.5   7   10   14   18   21   24   28   50   110 電波　SAT　複数行あります。
        '    デフォルト値(*)を設定する
        If Smaphflag = 1 Then
            ' Smartphone output starts with a CSV title line stamped with the current date and
            ' time.
            stptrqso = "QSO and QSL,,,,,,,,,,,,,, " & DateString & " " & TimeOfDay
        Else
            stptrqso = "    　　1.9  3.5   7   10   14   18   21   24   28   50   145  435  SAT"

        End If

        ' The output file is opened and truncated before the settings are read; text uses the
        ' system default encoding.
        stSave = New StreamWriter(pathsave, False, System.Text.Encoding.Default)

        '交信表示の場合  -* デフォルト値(-*)を設定する
        answer = "-"
        VC1 = "*"
        ' valueAnswer is read by position: 1st character the empty-cell placeholder, 2nd the
        ' confirmed mark VC1, 3rd the first QSL mark. If it is empty (Button4 never pressed), the
        ' defaults '-', '*', '*' stay.
        leng = Len(valueAnswer)
        If leng <> 0 Then
            answer = Mid(valueAnswer, 1, 1)
            VC1 = Mid(valueAnswer, 2, 1)
            qslMark1 = Mid(valueAnswer, 3, 1)
        End If
        ' A confirmed mark of '1' switches to label cells, and the placeholder widens to three
        ' characters to line up with labels like '1.9'.
        If VC1 = "1" Then
            settingcfg = 1
            answer = " - "
        End If
        ' A second QSL mark is read only when valueAnswer is exactly 4 characters long, for
        ' example "-**#". At any other length qslMark2 stays "e".
        If Len(valueAnswer) = 4 Then
            qslMark2 = Mid(valueAnswer, 4, 1)

        End If


        ' The config line needs at least four comma-separated fields: placeholder, VC1, QSL mark
        ' 1, QSL mark 2. They replace the text-box values; unlike the text-box path, the
        ' placeholder is kept as given when VC1 is '1'.
        cfgExists = My.Computer.FileSystem.FileExists(pathset)
        If cfgExists = True Then
            cfgReader = New StreamReader(pathset, System.Text.Encoding.Default)

            cfgLine = cfgReader.ReadLine()
            cfgReader.Close()
            JCCGary = cfgLine.Split(spARY)
            answer = JCCGary(0)
            VC1 = JCCGary(1)
            qslMark1 = JCCGary(2)
            qslMark2 = JCCGary(3)
            If JCCGary(1) = "1" Then
                settingcfg = 1
            End If

        End If
        '            1   3   7   10   14   18   21  24  28  50   145   435    \
        '   ・  1.9  3.5   7   10   14   18   21   24   28   50   145  435  SAT
        '           (1)        (2)                                     (3)
        '    20  *  21  22   23   24    25   26   27   28   29   30    31     9
        '    JCCG-2        7        16        24    29    33             40

        If settingcfg = 1 Then
            ' Label mode replaces whichever header was chosen above; smartphone mode sets
            ' settingcfg only later, so its CSV title survives unless VC1 is '1'.
            stptrqso = "JCCG　Confirm Data "
        End If
        ' Primes the thirteen cells for the first code; Q1 and q1 name the same field because
        ' Visual Basic names are case-insensitive.
        Q1 = answer
        Q3 = answer
        Q7 = answer
        Q10 = answer
        Q14 = answer
        Q18 = answer
        Q21 = answer
        Q24 = answer
        Q28 = answer
        Q50 = answer
        Q145 = answer
        Q435 = answer
        QSat = answer

        ' Smartphone cells are blank when not worked, and smartphone output always uses labels.
        ' The cells primed just above keep the earlier placeholder; the resets after each code
        ' change use the blank.
        If Smaphflag = 1 Then
            answer = ""
            settingcfg = 1

        End If

        'FileRead処理
        logExists = My.Computer.FileSystem.FileExists(path)
        If logExists = True Then
            ' Each line needs at least twelve comma-separated fields; counting from zero, field 5
            ' is the frequency, 7 the code, 9 the QSL status and 11 the remark.
            logReader = New StreamReader(path, System.Text.Encoding.Default)

            Do While logReader.Peek() >= 0
                'FileRead処理
                trqso = logReader.ReadLine()
                JCCGary = trqso.Split(spARY)
                jccg = JCCGary(7)
                band = JCCGary(5)
                qsl = JCCGary(9)
                adress = JCCGary(11)
                adress = adress.Replace("""", "")


                ' A half- or full-width asterisk in the remark drops the line from the table.
                If InStr(adress, "*") <> 0 Then
                ElseIf InStr(adress, ("＊")) <> 0 Then
                Else
                    ' Codes shorter than four characters, including empty ones, are skipped; the
                    ' length is kept for padding the code column.
                    lenjccg = Len(JCCG)
                    If JCCG = "" Or lenjccg < 4 Then
                    Else
                        ' Reduces the QSL field to one character: a 5-character value gives its
                        ' 4th character and a 3-character one its 3rd, while a 1- or 2-character
                        ' value counts as worked ('W'). Other lengths, such as 0 or 4, pass
                        ' through unchanged.
                        If Len(qsl) = 5 Then
                            qsl = Mid(qsl, 4, 1)
                        Else
                            If Len(qsl) = 3 Then
                                qsl = Mid(qsl, 3, 1)
                            Else
                                If (Len(qsl) = 2) Or (Len(qsl) = 1) Then
                                    qsl = workedMark
                                End If
                            End If
                        End If
                        ' '$' drops the line: it builds no row and does not start a new code.
                        If qsl = "$" Then
                        Else
                            ' Either QSL mark means confirmed; mapping both to VC1 lets the band
                            ' cases compare against one value.
                            If qsl = qslMark1 Or qsl = qslMark2 Then
                                qsl = VC1
                            End If
                            ' stackjccg starts as Nothing, which Visual Basic treats as an empty
                            ' string here, so the first kept line always differs and writes the
                            ' header held in stptrqso.
                            If JCCG = stackjccg Then
                            Else
                                ' Flushes the previous code's finished row, or the header on the
                                ' first pass, then starts fresh cells for the new code.
                                trqso = stptrqso
                                'count出力する
                                    ListBox1.Items.Add(trqso)
                                    stSave.WriteLine(trqso)
                                    counthyouji = counthyouji + 1
                                    'count初期化する
                                    Q1 = answer
                                    Q3 = answer
                                    Q7 = answer
                                    Q10 = answer
                                    Q14 = answer
                                    Q18 = answer
                                    Q21 = answer
                                    Q24 = answer
                                    Q28 = answer
                                    Q50 = answer
                                    Q145 = answer
                                    Q435 = answer
                                    QSat = answer


                                    ' Text table only: after 40 written lines, counting the
                                    ' opening header, the column header goes to the file again but
                                    ' not to the list. That gives header plus 39 rows, then header
                                    ' and 40 rows per block.
                                    If counthyouji >= 40 And settingcfg <> 1 Then

                                        stSave.WriteLine("        1.9  3.5   7   10   14   18   21   24   28   50   145  435  SAT")
                                        counthyouji = 0
                                    End If
                            End If
                            ' Keeps the integer part of the frequency: '1.910' becomes '1',
                            ' '3.535' becomes '3', '7.041' becomes '7', which are the keys the
                            ' band cases use.
                            konma = InStr(band, ".")
                            If konma > 0 Then
                                band = Mid(band, 1, konma - 1)
                                'バンドを特定します(14.074　→　14となります)
                            End If
                            ' An integer part of six or more characters counts as the SAT column.
                            If Len(band) >= 6 Then
                                band = "SAT"
                            Else
                                ' Prefix checks run in this order: '29' joins 28, '43' gives 435
                                ' (433 becomes 435), '144' gives 145, and anything starting with
                                ' '5' gives 50 (52 becomes 50). Other values, such as '1200', keep
                                ' their text and match no case, so the line changes no cell.
                                If Mid(band, 1, 2) = "29" Then
                                    band = "28"
                                Else
                                    If Mid(band, 1, 2) = "43" Then
                                        band = "435"
                                    Else
                                        If Mid(band, 1, 3) = "144" Then
                                            band = "145"
                                        Else
                                            If Mid(band, 1, 1) = "5" Then
                                                band = "50"
                                            End If
                                        End If
                                    End If
                                End If


                            End If

                            ' Label mode: commas for smartphone CSV, or no edge gap and two-space
                            ' gaps for the text label table.
                            If settingcfg = 1 Then
                                If Smaphflag = 1 Then
                                    edgeSep = ","
                                    cellSep = ","
                                ElseIf Smaphflag = 0 Then
                                    edgeSep = Space(0)
                                    cellSep = Space(2)
                                End If


                                ' In each band, a cell that already shows its label stays;
                                ' otherwise a confirmation writes the label and a worked line
                                ' writes the worked form. So worked can become confirmed, but
                                ' never the reverse.
                                Select Case band
                                    Case "1"
                                        If q1 = "1.9" Then
                                        ElseIf qsl = VC1 Then
                                            Q1 = "1.9"
                                        ElseIf qsl = "W" Then
                                            Q1 = " W "
                                            If Smaphflag = 1 Then
                                                ' Smartphone cells carry the band plus 'w', so each
                                                ' CSV cell names its band even when only worked.
                                                Q1 = "1.9w"
                                            End If

                                        End If
                                    Case "3"
                                        If q3 = "3.5" Then
                                        ElseIf qsl = VC1 Then
                                            Q3 = "3.5"
                                        ElseIf qsl = "W" Then
                                            Q3 = " W "
                                            If Smaphflag = 1 Then
                                                Q3 = "3.5w"
                                            End If
                                        End If
                                    Case "7"
                                        ' Trim is needed because this label is stored as ' 7 ' and
                                        ' smartphone mode trims it, so both forms must match. The
                                        ' 10 to 50 cases trim for the same reason, while 1.9, 3.5,
                                        ' 145, 435 and SAT have no spaces.
                                        If Trim(q7) = "7" Then
                                        ElseIf qsl = VC1 Then
                                            Q7 = " 7 "
                                        ElseIf qsl = "W" Then
                                            Q7 = " W "
                                            If Smaphflag = 1 Then
                                                Q7 = "7w"
                                            End If
                                        End If
                                    Case "10"
                                        If Trim(q10) = "10" Then
                                        ElseIf qsl = VC1 Then
                                            Q10 = " 10"
                                        ElseIf qsl = "W" Then
                                            Q10 = " W "
                                            If Smaphflag = 1 Then
                                                Q10 = "10w"
                                            End If
                                        End If
                                    Case "14"
                                        If Trim(q14) = "14" Then
                                        ElseIf qsl = VC1 Then
                                            Q14 = " 14"
                                        ElseIf qsl = "W" Then
                                            Q14 = " W "
                                            If Smaphflag = 1 Then
                                                Q14 = "14w"
                                            End If
                                        End If
                                    Case "18"
                                        If Trim(q18) = "18" Then
                                        ElseIf qsl = VC1 Then
                                            Q18 = " 18"
                                        ElseIf qsl = "W" Then
                                            Q18 = " W "
                                            If Smaphflag = 1 Then
                                                Q18 = "18w"
                                            End If
                                        End If
                                    Case "21"
                                        If Trim(q21) = "21" Then
                                        ElseIf qsl = VC1 Then
                                            Q21 = " 21"
                                        ElseIf qsl = "W" Then
                                            Q21 = " W "
                                            If Smaphflag = 1 Then
                                                Q21 = "21w"
                                            End If
                                        End If
                                    Case "24"
                                        If Trim(q24) = "24" Then
                                        ElseIf qsl = VC1 Then
                                            Q24 = " 24"
                                        ElseIf qsl = "W" Then
                                            Q24 = " W "
                                            If Smaphflag = 1 Then
                                                Q24 = "24w"
                                            End If
                                        End If
                                    Case "28"
                                        If Trim(Q28) = "28" Then
                                        ElseIf qsl = VC1 Then
                                            Q28 = " 28"
                                        ElseIf qsl = "W" Then
                                            Q28 = " W "
                                            If Smaphflag = 1 Then
                                                Q28 = "28w"
                                            End If
                                        End If

                                    Case "50"
                                        If Trim(Q50) = "50" Then
                                        ElseIf qsl = VC1 Then
                                            Q50 = " 50"
                                        ElseIf qsl = "W" Then
                                            Q50 = " W "
                                            If Smaphflag = 1 Then
                                                Q50 = "50w"
                                            End If
                                        End If
                                    Case "145"
                                        If Q145 = "145" Then
                                        ElseIf qsl = VC1 Then
                                            Q145 = "145"
                                        ElseIf qsl = "W" Then
                                            Q145 = " W "
                                            If Smaphflag = 1 Then
                                                Q145 = "145w"
                                            End If
                                        End If
                                    Case "435"
                                        If Q435 = "435" Then
                                        ElseIf qsl = VC1 Then
                                            Q435 = "435"
                                        ElseIf qsl = "W" Then
                                            Q435 = " W "
                                            If Smaphflag = 1 Then
                                                Q435 = "435w"
                                            End If
                                        End If
                                    Case "SAT"
                                        If QSat = "SAT" Then
                                        ElseIf qsl = VC1 Then
                                            QSat = "SAT"
                                        ElseIf qsl = "W" Then
                                            QSat = " W "
                                            If Smaphflag = 1 Then
                                                QSat = "Satw"
                                            End If
                                        End If
                                End Select
                            Else
                                ' Mark mode: a cell holding VC1 stays; otherwise a confirmation
                                ' writes VC1 and a worked line writes 'W', so 'W' can later become
                                ' VC1 but not the reverse.
                                Select Case band
                                    Case "1"
                                        If q1 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q1 = VC1
                                        ElseIf qsl = "W" Then
                                            q1 = "W"
                                        End If

                                    Case "3"
                                        If q3 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q3 = VC1
                                        ElseIf qsl = "W" Then
                                            q3 = "W"
                                        End If

                                    Case "7"
                                        If q7 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q7 = VC1
                                        ElseIf qsl = "W" Then
                                            q7 = "W"
                                        End If
                                    Case "10"
                                        If q10 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q10 = VC1
                                        ElseIf qsl = "W" Then
                                            q10 = "W"
                                        End If
                                    Case "14"
                                        If q14 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q14 = VC1
                                        ElseIf qsl = "W" Then
                                            q14 = "W"
                                        End If
                                    Case "18"
                                        If q18 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q18 = VC1
                                        ElseIf qsl = "W" Then
                                            q18 = "W"
                                        End If
                                    Case "21"
                                        If q21 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q21 = VC1
                                        ElseIf qsl = "W" Then
                                            q21 = "W"
                                        End If
                                    Case "24"
                                        If q24 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q24 = VC1
                                        ElseIf qsl = "W" Then
                                            q24 = "W"
                                        End If
                                    Case "28"
                                        If q28 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q28 = VC1
                                        ElseIf qsl = "W" Then
                                            q28 = "W"
                                        End If
                                    Case "29"
                                        If q28 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q28 = VC1
                                        ElseIf qsl = "W" Then
                                            q28 = "W"
                                        End If
                                    Case "50"
                                        If q50 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q50 = VC1
                                        ElseIf qsl = "W" Then
                                            q50 = "W"
                                        End If
                                    Case "144"
                                        If q145 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q145 = VC1
                                        ElseIf qsl = "W" Then
                                            q145 = "W"
                                        End If
                                    Case "145"
                                        If q145 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q145 = VC1
                                        ElseIf qsl = "W" Then
                                            q145 = "W"
                                        End If
                                    Case "435"
                                        If q435 = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            q435 = VC1
                                        ElseIf qsl = "W" Then
                                            q435 = "W"
                                        End If
                                    Case "SAT"
                                        If qsat = VC1 Then
                                        ElseIf qsl = VC1 Then
                                            qsat = VC1
                                        ElseIf qsl = "W" Then
                                            qsat = "W"
                                        End If
                                End Select

                            End If
                            '実行が終了するとここに戻る
                            '    1   3   7   10   14   18   21  24  28  50   145   435   \
                            '・ 1.9  3.5   7   10   14   18   21   24   28   50   145   435  SAT
                            '             (1)        (2)                                (3)
                            '10  21  22   23   24    25   26   27   28   29   30    31   2
                            '    JCCG-2        7        16        24    29    33
                            JCCGkan = JCCG & Space(6 - lenjccg)
                            ' Smartphone cells drop the leading spaces of labels like ' 10' (and
                            ' both sides of ' 7 '), so CSV cells read '10' or '7'.
                            If Smaphflag = 1 Then
                                q7 = LTrim(q7)
                                q7 = RTrim(q7)
                                q10 = LTrim(q10)
                                q14 = LTrim(q14)
                                q18 = LTrim(q18)
                                q21 = LTrim(q21)
                                q24 = LTrim(q24)
                                q28 = LTrim(q28)
                                q50 = LTrim(q50)
                            End If
                            ' Rebuilt on every kept line of the current code, so the pending row
                            ' always shows the latest cells. It holds the code padded to six
                            ' characters (e.g. '1001' plus two spaces), a colon, the edge
                            ' separator, the thirteen cells in header order, the edge separator,
                            ' then the remark.
                            trqso = JCCGkan & ":" & edgeSep & q1 & cellSep & q3 & cellSep & q7 & cellSep & q10 & cellSep & q14 & cellSep & q18 & cellSep & q21 & cellSep & q24 & cellSep & q28 & cellSep & q50 & cellSep & q145 & cellSep & q435 & cellSep & qsat & edgeSep & adress
                            ' The row is only stored here. It reaches the list and the file when a
                            ' different code arrives or the read ends.
                            stptrqso = trqso
                            stackjccg = jccg

                        End If
                    End If
                End If

                ' Stops at the first line whose code starts with '5' or higher in string order,
                ' after that line was processed; skipped lines are checked too. An empty code
                ' compares lower and does not stop the read.
                If Mid(jccg, 1, 1) >= "5" Then
                    Exit Do
                End If
                ' The line that stops the read is not counted.
                addcount = addcount + 1
            Loop
            ' The last code's row is still pending, unless the line that stopped the read built its own.
            If Mid(jccg, 1, 1) < "5" Or stackjccg <> jccg Then
                ListBox1.Items.Add(stptrqso)
                stSave.WriteLine(stptrqso)
            End If
            logReader.Close()
            stSave.Close()
            ' Shows the number of lines read, then the finishing message.
            MessageBox.Show(addcount, "入力件数")
            MessageBox.Show(owari, "一覧表作成")
        End If
        ' The form closes even when the log file was not found; in that case nothing is read or
        ' shown.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Input log path from loadFileName.
    ''' </summary>
    Private path As String
    ''' <summary>
    ''' Settings string built by Button4 and read by position in LoadData.
    ''' </summary>
    Private valueAnswer As String

    ''' <summary>
    ''' lenjccg holds the current code's length; konma holds the position of the first '.' in the
    ''' frequency.
    ''' </summary>
    Private lenjccg, konma As Byte


    ''' <summary>
    ''' Set to 1 by a cancelled dialog; the start buttons then end the program.
    ''' </summary>
    Dim jumpflag As Byte
    ''' <summary>
    ''' 1 after Button3 selects smartphone CSV output; nothing in this form sets it back to 0.
    ''' </summary>
    Dim Smaphflag As Byte
    ''' <summary>
    ''' stackjccg is the code of the row held in stptrqso, which first holds the header and then
    ''' each pending row.
    ''' </summary>
    Private stackjccg, stptrqso As String

    Private jccg, band, qsl, calsign, jccgkan, adress As String
    ''' <summary>
    ''' Current text of the thirteen band cells, in header order from 1.9 to SAT; each is reset to
    ''' the placeholder on every new code.
    ''' </summary>
    Private q1, q3, q7, q10, q14, q18, q21, q24, q28, q50, q145, q435, qsat As String
    Private work As String = "work"
    Private owari As String = "終了しました"
    ''' <summary>
    ''' Help text joined into torisetsu and shown by Button5; it describes the export the program
    ''' expects at D:\qsljccg.csv.
    ''' </summary>
    Dim setsu1 As String = "準備" & vbCr & "Hamlogで「検索」「複合条件検索と印刷」「先頭から検索」「JCC/Gコード順」" & vbCr & "出力先は｢CSVファイル」、出力ファイル名は [D:\qsljccg.csv]「検索1」「実行」とします。" & vbCr
    Dim setsu2 As String = vbCr & "プログラムを起動し、「開始」又は「スマフォ表示用開始」を押すと[D:\qsocg.txt]又は[D:\smafojccg.txt] が出来ます。" & vbCr
    Dim setsu3 As String = vbCr & "備考: QSL受領マークは２種類まで対応しています。交信表示は [*] を [1]にするとスマフォ出力の様に周波数を表示します。 " & vbCr & "smafojccg.txtはCSVファイルです。表計算ソフトに読み込まれます。"
    Dim torisetsu As String = setsu1 & setsu2 & setsu3
    ''' <summary>
    ''' Defaults that Button4 puts back into empty text boxes.
    ''' </summary>
    Dim value1 As String = "-*"
    Dim value2 As String = "*"
    ''' <summary>
    ''' Plain start: pick the input and output, then build the table; End stops the whole
    ''' application on cancel, so LoadData never runs with an unchosen path.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click

        loadFileName()
        If jumpflag = 1 Then
            jumpflag = 0
            End
        End If
        saveFileName()
        If jumpflag = 1 Then
            jumpflag = 0
            End
        End If
        'パスが取ってある！
        LoadData()

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Selecting a row does nothing; the list only displays rows.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub JCCG自動集計_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub
    ''' <summary>
    ''' Smartphone start: same flow as Button1, but it sets Smaphflag first, so saveFileName offers
    ''' smafojccg.txt and LoadData writes CSV label cells.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Smaphflag = 1
        loadFileName()
        If jumpflag = 1 Then
            jumpflag = 0
            End
        End If
        saveFileName()
        If jumpflag = 1 Then
            jumpflag = 0
            End
        End If
        'パスが取ってある！
        LoadData()
    End Sub

    ''' <summary>
    ''' Must be pressed before a start button for the text boxes to take effect; otherwise
    ''' valueAnswer stays empty and the defaults apply.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        value1 = TextBox1.Text
        If value1 = "" Then
            value1 = "-*"
        End If
        TextBox1.Text = value1

        value2 = TextBox2.Text
        If value2 = "" Then
            value2 = "*"

        End If
        TextBox2.Text = value2
        ' Positions come from the joined string. For example, '-1' and '*' give '-1*': placeholder
        ' '-', VC1 '1' (label mode) and QSL mark '*'. A longer first box shifts every later
        ' position.
        valueAnswer = value1 & value2
    End Sub

    ''' <summary>
    ''' Shows the built-in help text in a message box.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        MessageBox.Show(torisetsu, "簡易ヘルプ")
    End Sub

End Class
