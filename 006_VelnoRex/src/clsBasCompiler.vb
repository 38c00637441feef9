' Interprets a small line-oriented BASIC dialect held in a string, and can also evaluate a single
' expression. basMain lowercases the text and records every numeric label in a first pass. It then
' reads one token at a time and dispatches assignments, commands and device-style set functions
' until the tokenizer reports the end of the text. All state lives in the one FrmD record: the
' text and its read offset, the variable, label, FOR, DO and GOSUB tables, and the current token.
' Because get_token, putback, the statement handlers and the recursive-descent chain level2 to
' level7 all move that single cursor, they must run in strict order. Error codes go to m_errno,
' and printed text and function traces collect in OutputText.
Option Strict Off
Option Explicit On
''' <summary>
''' Every private member reads and writes the shared FrmD record, so successive calls on one
''' instance are not independent: state such as the variable table carries over from one call to the
''' next.
''' </summary>
Friend Class clsBasCompiler

    ''' <summary>
    ''' Whole interpreter state. ProgStrIndex is a zero-based offset into ProgStr, which is why
    ''' every Mid call adds 1. The counters VarNumber, LabelNumber, ftos, ftosdo and gtos hold the
    ''' number of used slots, while each matching array is kept one element larger than that count.
    ''' </summary>
    Private Structure FrmDataStruct
        Dim ProgStrIndex As Short
        Dim ProgStr As String
        Dim VarNumber As Short
        ''' <summary>
        ''' Variables are matched by exact name, and values are stored as Object, so a variable can
        ''' hold numeric text, a number or a quoted string.
        ''' </summary>
        Dim VarD() As VarDataStruct 'global variable list
        Dim CmdNumber As Short
        Dim CmdD() As BadCmdDataStruct 'command look up table
        Dim FuncNumber As Short
        Dim FuncD() As BadCmdDataStruct 'function look up table
        Dim token As String
        Dim token_type As Short 'token type
        ''' <summary>
        ''' Holds the code from the command or function table, or SYM_EOL or SYM_FINISHED. get_token
        ''' resets it to 0 for operators, numbers, quoted strings and variables, so tests on Tok
        ''' only mean something after a word or line-end token.
        ''' </summary>
        Dim Tok As Short ' internal representation of token
        Dim LabelNumber As Short
        ''' <summary>
        ''' Each label's Name is the text of the number token that starts a line, and loc_Renamed is
        ''' the offset just past that number.
        ''' </summary>
        Dim LabelD() As BadLblDataStruct
        Dim ForNumber As Short
        ''' <summary>
        ''' FOR frames, with the top of the stack at ForD(ftos - 1). ForDdo holds DO frames the same
        ''' way with ftosdo. Fpushpop and Fpushpopdo are the single slots that the push and pop
        ''' routines copy frames through.
        ''' </summary>
        Dim ForD() As BadForDataStruct
        Dim ForDdo() As BadForDataStruct
        Dim Fpushpopdo As BadForDataStruct
        Dim Fpushpop As BadForDataStruct
        Dim GoSubNumber As Short
        ''' <summary>
        ''' Offsets to resume at after RETURN, with the top at GoSubStack(gtos - 1).
        ''' </summary>
        Dim GoSubStack() As Short
        Dim ftosdo As Short
        Dim ftos As Short ' index to top of fpush/pop stack
        Dim gtos As Short ' index into gpush/pop stack 
        Dim Float_Number_Flag As Boolean
        ''' <summary>
        ''' Counts passes through a LOOP that has no UNTIL. Only basMain sets it back to 0, so all
        ''' DO blocks in one run share it.
        ''' </summary>
        Dim doctrlcount As Short
    End Structure
    ''' <summary>
    ''' One loop frame. DO frames use only loc_Renamed, the offset just after the DO word. FOR
    ''' frames also carry the counter variable's name and the inclusive upper bound.
    ''' </summary>
    Private Structure BadForDataStruct
        Dim varname As String
        Dim target As Short ' target value
        Dim loc_Renamed As Short ' place in program where for loop starts
    End Structure

    ''' <summary>
    ''' Name-to-code entry used for both the command table CmdD and the function table FuncD; the
    ''' names are stored in lowercase.
    ''' </summary>
    Private Structure BadCmdDataStruct
        Dim Name As String
        Dim Tok As Short
    End Structure

    ''' <summary>
    ''' One entry of the global variable table, created on first assignment by set_var.
    ''' </summary>
    Private Structure VarDataStruct
        Dim Name As String
        Dim value As Object
    End Structure

    Private Structure BadFuncDataStruct
        Dim Name As String
        Dim Tok As Short
    End Structure

    ''' <summary>
    ''' One entry of the label table filled by scan_labels and searched by find_label.
    ''' </summary>
    Private Structure BadLblDataStruct
        Dim Name As String
        Dim loc_Renamed As Short
    End Structure

    ' Command Tokens
    'BAD tokens -- tokens returned from tokenizer 

    ' delimiters
    Const SYM_DELIMITER As Short = 1
    ''' <summary>
    ''' Token types that get_token stores in token_type. SYM_STRING is only an intermediate value:
    ''' get_token turns it into command, function or variable before returning.
    ''' </summary>
    Const SYM_VARIABLE As Short = 2
    Const SYM_NUMBER As Short = 3
    Const SYM_COMMAND As Short = 4
    Const SYM_STRING As Short = 5
    Const SYM_QUOTE As Short = 6
    Const SYM_NUMBER_FLT As Short = 7
    Const SYM_FUNCTION As Short = 8

    ' I/O Token
    Const SYM_PRINT As Short = 1
    ''' <summary>
    ''' Command codes put into CmdD by Class_Initialize_Renamed and tested against Tok in the
    ''' command branch of basMain.
    ''' </summary>
    Const SYM_INPUT As Short = 2

    ' conditional tokens -- recognized by interpreter
    Const SYM_IF As Short = 3
    Const SYM_THEN As Short = 4

    ' loop tokens
    Const SYM_FOR As Short = 5
    Const SYM_NEXT As Short = 6
    Const SYM_TO As Short = 7
    Const SYM_GOTO As Short = 8

    ''' <summary>
    ''' Command tokens and function tokens share one number range; token_type tells them apart.
    ''' </summary>
    Const SYM_EOL As Short = 9
    Const SYM_FINISHED As Short = 10
    Const SYM_GOSUB As Short = 11
    Const SYM_RETURN As Short = 12
    Const SYM_END As Short = 14
    Const SYM_ELSE As Short = 15
    Const SYM_ELSEIF As Short = 16
    Const SYM_UNTIL As Short = 17
    Const SYM_DO As Short = 18
    Const SYM_LOOP As Short = 19
    ''' <summary>
    ''' DOEVENTS is recognised as a command, but basMain takes no action for it.
    ''' </summary>
    Const SYM_DOEVENTS As Short = 20
    ' not token , define start of i/o token sets
    Const SYM_IO_START As Short = 1
    'get input
    Const SYM_GETAI As Integer = 1
    ''' <summary>
    ''' Function codes put into FuncD. basMain's statement branch acts only on the SET codes;
    ''' getters inside expressions are dispatched by primitive on the token text, not on these
    ''' codes.
    ''' </summary>
    Const SYM_GETAO As Integer = 2
    Const SYM_GETDI As Integer = 3
    Const SYM_GETDO As Integer = 4
    Const SYM_GETSET As Integer = 5
    Const SYM_GETCFGIO As Integer = 6
    Const SYM_GETTIMER As Integer = 7
    '  outputValue(),
    Const SYM_SETAO As Integer = 8
    Const SYM_SETDO As Integer = 9
    ''' <summary>
    ''' The value 10 is also used as the wrap-around count of doctrlcount in myloop, and it equals
    ''' SYM_FINISHED, so changing it changes plain LOOP behaviour as well.
    ''' </summary>
    Const SYM_SETCFGIO As Integer = 10
    Const SYM_SETTIMER As Integer = 11
    Const SYM_SETLED As Integer = 12
    Const SYM_SETSET As Integer = 13
    ''' <summary>
    ''' Its value 14 is also used by serror as the upper bound of message codes that produce text,
    ''' so codes 0 to 13 get a message.
    ''' </summary>
    Const SYM_GETTIMERS As Integer = 14
    Const SYM_SETTIMERS As Integer = 15


    ' not token ,define start of pid token
    Const SYM_PID_START As Short = 16

    ''' <summary>
    ''' SYM_SETPIDT (16) is also the longest command name look_up accepts, and SYM_SETPIDKP (17)
    ''' sets the size of the command table, so renumbering these changes those limits too.
    ''' </summary>
    Const SYM_SETPIDT As Integer = 16
    Const SYM_SETPIDKP As Integer = 17
    Const SYM_SETPIDKI As Integer = 18
    Const SYM_SETPIDKD As Integer = 19
    ''' <summary>
    ''' Its value 20 is also the longest function name look_func accepts without reporting code 13.
    ''' </summary>
    Const SYM_GETPIDTFLAG As Integer = 20
    'get pid parameters 
    Const SYM_GETPIDT As Integer = 21
    Const SYM_GETPIDKP As Integer = 22
    Const SYM_GETPIDKI As Integer = 23
    Const SYM_GETPIDKD As Integer = 24
    Const SYM_GETPID As Integer = 25
    Const SYM_GETPIDDIR As Integer = 26
    Const SYM_SETPIDDIR As Integer = 27

    Const SYM_SYS_START As Short = 28

    ' math function 
    Const SYM_ABS As Integer = 28
    Const SYM_LN As Integer = 29
    Const SYM_LOG As Integer = 30
    Const SYM_SIN As Integer = 31
    Const SYM_COS As Integer = 32
    Const SYM_TAN As Integer = 33
    Const SYM_MIN As Integer = 34
    Const SYM_MAX As Integer = 35
    Const SYM_SQRT As Integer = 36
    Const SYM_POW As Integer = 37
    Const SYM_FLOOR As Integer = 38
    Const SYM_CEIL As Integer = 39
    'datatime function
    Const SYM_GETYEAR As Integer = 40
    Const SYM_GETMONTH As Integer = 41
    Const SYM_GETDAY As Integer = 42
    Const SYM_GETHOUR As Integer = 43
    Const SYM_GETMINUTE As Integer = 44
    Const SYM_GETSECOND As Integer = 45

    ' Tokenizer
    Private FrmD As FrmDataStruct
    ''' <summary>
    ''' basMain sets this to 1000 before running and treats any other value as an error that stops
    ''' the run at the start of the next statement. serror sets it, and several handlers also assign
    ''' codes directly.
    ''' </summary>
    Public m_errno As Short
    ''' <summary>
    ''' Emptied only by basMain. PRINT lines and the trace lines written by the device and maths
    ''' functions (name, colon, arguments) are appended here, each ending in CRLF.
    ''' </summary>
    Public OutputText As String

    ' parse an assignment statement
    Private Function assignment() As Short
        Dim temp As String
        get_token()
        ' make sure you have the variable name 
        If Not isalpha(FrmD.token) Then
            ' SYM_COMMAND is 4 here, which serror shows as the "not a varlible" message.
            serror(SYM_COMMAND)
            Return 0
        End If
        temp = FrmD.token
        get_token()
        If FrmD.token <> "=" Then
            OutputText = OutputText & "no ="
            ' SYM_NUMBER is 3 here, the "equals sign expected" message in serror.
            serror(SYM_NUMBER)
            Return 0
        End If
        Return 0
    End Function
    ' execute the print statement
    Private Sub Myprint()
        Dim last_token As Short = 0
        Dim V As String = ""
        Do
            get_token()
            If FrmD.Tok = SYM_EOL Or FrmD.Tok = SYM_FINISHED Then
                Exit Do
            End If
            If FrmD.token_type = SYM_QUOTE Then
                ' Quoted items are added without their quote marks, and the get_token that follows
                ' fetches the separator.
                V = V & FrmD.token
                last_token = last_token + Len(FrmD.token)
                get_token()
            Else ' compute output value
                Dim answer As String = ""
                ' putback lets get_exp read the expression's first token again. get_exp itself
                ' puts back the token that ended the expression, so the get_token after it reads
                ' the separator.
                putback()
                get_exp(answer)
                V = V & answer
                last_token = last_token + Len(answer)
                get_token()
            End If
            Dim asp As Short
            Dim i As String
            Dim j As Short
            i = FrmD.token
            If FrmD.token = ";" Then
                ' Mod binds tighter than minus, so this pads to the next multiple of 8. After 5
                ' characters asp = 8 - 5 = 3 and the column becomes 8; at column 8 exactly, asp is
                ' 8, a full stop width.
                asp = 8 - last_token Mod 8
                last_token = last_token + asp
                For j = 0 To asp - 1
                    V = V & " "
                Next
            ElseIf FrmD.token = "," Then
                ' do nothing
            ElseIf FrmD.Tok <> SYM_EOL And FrmD.Tok <> SYM_FINISHED Then
                ' Any other token is reported as code 0. The loop then ends, because the token is
                ' neither ";" nor ",".
                serror(0) ' syntax error
            End If
        Loop Until FrmD.token <> ";" And FrmD.token <> ","
        ' A trailing ";" or "," makes the loop run once more and meet the line end, so the padding
        ' is kept and the line still ends with CRLF.
        OutputText = OutputText & V & vbCrLf
    End Sub
    ' find all labels label datatype
    Private Sub scan_labels()
        Dim addr As Short
        get_token()
        If FrmD.token_type = SYM_NUMBER Then
            ' record first line number, since it won't be found searching
            ' for labels
            FrmD.LabelNumber = 1
            ' LabelNumber is set to 1 rather than incremented, so this entry always sits at index
            ' 0. The offset stored is just past the number.
            ReDim Preserve FrmD.LabelD(FrmD.LabelNumber)
            FrmD.LabelD(FrmD.LabelNumber - 1).Name = FrmD.token
            FrmD.LabelD(FrmD.LabelNumber - 1).loc_Renamed = FrmD.ProgStrIndex
        End If
        find_eol()
        Do
            get_token()
            If FrmD.token_type = SYM_NUMBER Then
                ' get_next_label returns the index of a new empty slot, or -2 when the name
                ' already exists. serror(6) sets m_errno, so basMain stops before running the
                ' first statement.
                addr = get_next_label(FrmD.token)
                If addr = -1 Or addr = -2 Then
                    If addr = -1 Then
                        serror(5) ' label table full
                    Else
                        serror(6) ' duplicate label
                    End If
                Else
                    FrmD.LabelD(addr).Name = FrmD.token
                    FrmD.LabelD(addr).loc_Renamed = FrmD.ProgStrIndex
                End If
            End If
            ' When the first token was already the line end (an empty line), the cursor is on the
            ' next line, so skipping ahead again would miss that line's label.
            If FrmD.Tok <> SYM_EOL Then find_eol()
        Loop Until FrmD.Tok = SYM_FINISHED ' program end 
    End Sub

    ' find the start of next line
    Private Sub find_eol()
        Do While Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1) <> vbCr And FrmD.ProgStrIndex < Len(FrmD.ProgStr)
            FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
        Loop
        ' When the CR is the last character, the cursor is left on it, so the next get_token
        ' returns SYM_EOL and the one after returns SYM_FINISHED.
        If FrmD.ProgStrIndex < (Len(FrmD.ProgStr) - 1) Then FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
    End Sub

    ' get a label
    Private Function get_next_label(ByRef S As String) As Short
        Dim t As Short
        For t = 0 To FrmD.LabelNumber - 1
            If FrmD.LabelD(t).Name = S Then Return -2
        Next
        ' new label save it return index
        FrmD.LabelNumber = FrmD.LabelNumber + 1
        ReDim Preserve FrmD.LabelD(FrmD.LabelNumber)
        Return FrmD.LabelNumber - 1
    End Function

    ' find location of given label
    '  a -1 is returned if the label is not found; otherwise
    '  the prog index is returned.
    Private Function find_label(ByRef S As String) As Short
        Dim i As Short
        For i = 0 To FrmD.LabelNumber - 1
            If FrmD.LabelD(i).Name = S Then Return FrmD.LabelD(i).loc_Renamed
        Next
        Return -1
    End Function

    ' execute a goto statement
    Private Sub exec_goto()
        Dim i As Short
        get_token()
        ' find the location of the label
        i = find_label(FrmD.token)
        If i = -1 Then
            m_errno = 7 ' undefined label
            Exit Sub
        Else : FrmD.ProgStrIndex = i
        End If
    End Sub

    ' execute an if statement
    Private Sub exec_if()
        Dim cond As Boolean
        Dim ElseifFlag As Boolean = False
        Dim x As String = ""
        Dim y As String = ""
        Dim op As String
        Do
            get_exp(x)
            get_token()
            op = FrmD.token
            ' A token that is not a relational operator means the condition is the expression
            ' alone: Val gives 0 for false and anything else for true. That token is put back to
            ' be read as THEN.
            If InStr("=<>", op) = 0 Then
                cond = Val(x) <> 0
                putback()
            Else
                get_exp(y)
                ' Both sides go through Val, so text that is not numeric compares as 0. For
                ' example, x = 4 and y = 7 with "<" gives True.
                cond = (op = "<" And Val(x) < Val(y)) Or (op = ">" And Val(x) > Val(y)) Or (op = "=" And Val(x) = Val(y))
            End If
            ' The first call consumes THEN without checking it; the second reads the first token
            ' after THEN.
            get_token()
            get_token()
            ' The double negative means the token is a variable, function or command, which is the
            ' single-line form.
            If Not (FrmD.token_type <> SYM_VARIABLE And FrmD.token_type <> SYM_FUNCTION And FrmD.token_type <> SYM_COMMAND) Then
                GoTo here
            End If
            ' Block form: the line end is put back. A true condition then moves to the next line,
            ' and basMain runs the block body from there.
            putback()
            If cond Then 'is false do nothing else
                'execute the rest of the line
                find_eol()
                Exit Sub
            End If
            'otherwise find start of next line
            Dim nestcount As Short
            nestcount = 0
            ' And binds tighter than Or here, so the scan continues until ELSEIF, ELSE or END is
            ' met while nestcount is 0.
            Do While FrmD.Tok <> SYM_ELSEIF And FrmD.Tok <> SYM_ELSE And FrmD.Tok <> SYM_END Or nestcount <> 0
                'include these line if do not want to nest if statements -- otherwise it
                ' erroneously detects a nested else.
                get_token()
                ' Reaching the end of the text during the scan returns without an error code, and
                ' basMain's loop test then sees SYM_FINISHED.
                If FrmD.Tok = SYM_FINISHED And FrmD.token_type = SYM_DELIMITER Then Exit Sub
                ' A nested IF raises the depth and skips to its THEN. If a statement follows on
                ' the same line, it is single-line and needs no END IF, so the depth is lowered
                ' again at once.
                If FrmD.Tok = SYM_IF Then
                    nestcount = nestcount + 1
                    Do Until FrmD.Tok = SYM_THEN
                        get_token()
                    Loop
                    get_token()
                    If FrmD.token_type <> SYM_VARIABLE And FrmD.token_type <> SYM_FUNCTION And FrmD.token_type <> SYM_COMMAND Then
                        GoTo here0
                    End If
                    nestcount = nestcount - 1
                End If
here0:
                ' At depth above 0, END lowers the depth only when IF follows it, closing one
                ' nested block.
                If nestcount > 0 And FrmD.Tok = SYM_END Then
                    get_token()
                    If FrmD.Tok = SYM_IF Then nestcount = nestcount - 1
                End If
            Loop
            ' ELSEIF found: the outer Do goes round to evaluate its condition, and ElseifFlag
            ' records that an ELSEIF was reached.
            If FrmD.Tok <> SYM_ELSEIF Then Exit Do
            ElseifFlag = True
        Loop
        ' ELSE found: the rest of the ELSE line is skipped and basMain runs the else body that
        ' follows.
        If FrmD.Tok = SYM_ELSE Then 'handle the fact that we might be in an "else
            find_eol() 'do nothing
        Else
            ' END at depth 0 must be followed by IF; otherwise code 8 is set, which serror shows
            ' as "THEN expected".
            get_token()
            If FrmD.Tok <> SYM_IF Then
                m_errno = 8
                Exit Sub
            End If
        End If
        Exit Sub
here:
        ' Single-line form: the statement's first token is put back. When the condition is true,
        ' basMain runs it next; when false, find_eol skips it.
        putback()
        ' if condition true so execute
        If ElseifFlag Then
            m_errno = 0
            Exit Sub
        End If
        If Not cond Then find_eol()
    End Sub

    'find the end of the else block
    Private Sub myelse()
        Dim nestcount As Short
        nestcount = 0
        ' The ELSE or ELSEIF word is put back and read again by the first get_token. Tok still
        ' holds its code, so the loop is entered.
        putback()
        Do While FrmD.Tok <> SYM_END Or nestcount <> 0
            ' we need check to see if we are in a nested if block
            get_token()
            ' Hitting the end of the text stops the scan without an error code.
            If FrmD.Tok = SYM_FINISHED And FrmD.token_type = SYM_DELIMITER Then Exit Sub
            If FrmD.Tok = SYM_IF Then
                nestcount = nestcount + 1
                ' find the end of the nested if
                Do Until FrmD.Tok = SYM_THEN
                    get_token()
                Loop
                get_token()
                If FrmD.token_type <> SYM_VARIABLE And FrmD.token_type <> SYM_FUNCTION And FrmD.token_type <> SYM_COMMAND Then
                    GoTo here
                End If
                nestcount = nestcount - 1
            End If
here:
            If (nestcount > 0) And (FrmD.Tok = SYM_END) Then
                get_token()
                If FrmD.Tok = SYM_IF Then nestcount = nestcount - 1
            End If
        Loop
        ' After END at depth 0 the next word must be IF; otherwise code 8 is set.
        get_token()
        If FrmD.Tok <> SYM_IF Then
            m_errno = 8
            Exit Sub
        End If
        find_eol()
    End Sub

    ' execute a do statment, change the value of FrmD.Fpushpopdo type that is a structbadfordatastruct
    Private Sub exec_do()
        FrmD.Fpushpopdo.loc_Renamed = FrmD.ProgStrIndex
        fpushdo()
    End Sub

    ' loop command datatype
    Private Sub myloop()
        ' Every LOOP pops its do frame, and pushes it back when it jumps to just after DO.
        Dim value As Boolean
        ' LOOP UNTIL repeats while its condition is false. A plain LOOP repeats according to the
        ' shared doctrlcount counter.
        Dim e1, e2 As String
        Dim op As String
        e1 = ""
        e2 = ""
        ' On an empty DO stack fpopdo changes nothing, so Fpushpopdo keeps the last frame popped.
        fpopdo()

        get_token()
        If FrmD.Tok = SYM_UNTIL Then
            get_exp(e1)
            get_token()
            If InStr("=<>", FrmD.token) = 0 Then
                ' Under Option Strict Off the text in e1 is compared numerically with 0, so "0"
                ' counts as false and any other number as true.
                If e1 <> 0 Then value = True Else value = False
            Else
                op = FrmD.token
                get_exp(e2)
                value = False
                Select Case op
                    Case "<"
                        If Val(e1) < Val(e2) Then value = True
                    Case ">"
                        If Val(e1) > Val(e2) Then value = True
                    Case "="
                        If Val(e1) = Val(e2) Then value = True
                End Select
            End If
            ' In a single-line If, every statement after Then belongs to it, so the jump back and
            ' the re-push both happen only when the condition is false.
            If value = False Then FrmD.ProgStrIndex = FrmD.Fpushpopdo.loc_Renamed : fpushdo()
        Else
            ' Starting from 0, passes 1 to 9 jump back and the tenth wraps to 0 and falls through,
            ' so the body runs ten times. The counter returns to 0 only when it wraps or when
            ' basMain starts.
            FrmD.doctrlcount = (FrmD.doctrlcount + 1) Mod SYM_SETCFGIO
            If FrmD.doctrlcount Then FrmD.ProgStrIndex = FrmD.Fpushpopdo.loc_Renamed : fpushdo()
        End If
    End Sub

    ' execute a for next loop datatype
    Private Sub mynext()
        Dim value As Object
        Dim temp As Boolean
        temp = False
        fpop()
        ' A variable not in the table is reported as code 4, and find_var returns 0.
        value = find_var(FrmD.Fpushpop.varname, temp)
        value = value + 1
        set_var(FrmD.Fpushpop.varname, value)
        ' The comparison is late-bound on Object values, so numeric text and numbers compare as
        ' numbers.
        If value > FrmD.Fpushpop.target Then
            Exit Sub
        End If
        fpush()
        FrmD.ProgStrIndex = FrmD.Fpushpop.loc_Renamed
    End Sub

    ' push a for frame
    Private Sub fpush()
        FrmD.ftos = FrmD.ftos + 1
        ReDim Preserve FrmD.ForD(FrmD.ftos)
        FrmD.ForD(FrmD.ftos - 1) = FrmD.Fpushpop
    End Sub

    ' pop a for frame
    Private Sub fpop()
        If FrmD.ftos > 0 Then
            FrmD.Fpushpop = FrmD.ForD(FrmD.ftos - 1)
            FrmD.ftos = FrmD.ftos - 1
            ReDim Preserve FrmD.ForD(FrmD.ftos)
        End If
    End Sub

    ' push a do frame
    Private Sub fpushdo()
        FrmD.ftosdo = FrmD.ftosdo + 1
        ReDim Preserve FrmD.ForDdo(FrmD.ftosdo)
        FrmD.ForDdo(FrmD.ftosdo - 1) = FrmD.Fpushpopdo
    End Sub

    ' pop a do frame
    Private Sub fpopdo()
        If FrmD.ftosdo > 0 Then
            FrmD.Fpushpopdo = FrmD.ForDdo(FrmD.ftosdo - 1)
            FrmD.ftosdo = FrmD.ftosdo - 1
            ReDim Preserve FrmD.ForDdo(FrmD.ftosdo)
        End If
    End Sub

    ' execute an input statement
    Private Sub myinput()
        Dim S As String
        Dim value As Object

        get_token()
        'check for prompt
        If FrmD.token_type = SYM_QUOTE Then
            S = FrmD.token
            get_token()
            If FrmD.token <> "," Then
                serror(1)
            End If
            get_token()
        Else
            ' Without a quoted prompt, the dialog shows "?".
            S = "?" ' no is program
        End If
        ' InputBox shows a modal dialog and waits. Val keeps the leading number, so "12abc" gives
        ' 12 and "abc" or Cancel (empty text) gives 0.
        value = Val(InputBox(S, , , , ))
        set_var(FrmD.token, value)
    End Sub

    ' execute a gosub command
    Private Sub mygosub()
        Dim i As Short
        get_token()
        i = find_label(FrmD.token)
        ' In this single-line If, both the code assignment and Exit Sub run only when the label is
        ' missing.
        If i = -1 Then m_errno = 7 : Exit Sub
        gpush(FrmD.ProgStrIndex)
        FrmD.ProgStrIndex = i
    End Sub

    'return from gosub
    Private Sub greturn()
        FrmD.ProgStrIndex = gpop()
    End Sub

    ''' <summary>
    ''' Pattern shared by the one-argument getters: the first get_token consumes "(", the second
    ''' loads the argument's first token, and level2 evaluates it, leaving ")" as the current token.
    ''' primitive's get_token after the call moves past it. getai returns the argument itself as
    ''' Single.
    ''' </summary>
    Private Function func_getai() As Single
        Dim res As Single
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value)
        Return res
    End Function

    Private Function func_getao() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        ' Returns the argument plus 10, as Short. getao(3) gives 13; getao(2.5) gives 12, because
        ' converting 12.5 to Short rounds halves to even.
        res = Val(value) + 10 ' get 10 offset
        Return res
    End Function

    Private Function func_getdi() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 20 ' get 20 offset
        Return res
    End Function

    ''' <summary>
    ''' getdo, getset and getcfgio follow the same pattern and add 30, 40 and 50.
    ''' </summary>
    Private Function func_getdo() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 30 ' get 30 offset
        Return res
    End Function

    Private Function func_getset() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 40 ' get 40 offset
        Return res
    End Function

    Private Function func_getcfgio() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 50 ' get 50 offset
        Return res
    End Function

    Private Function func_gettimer() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    ''' <summary>
    ''' Same as gettimer: the argument plus 60.
    ''' </summary>
    Private Function func_gettimers() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function

    ''' <summary>
    ''' The date getters consume "(" and the next token and return 1. With an empty list, as in
    ''' "getyear()", the second get_token reads ")" and primitive then moves past it.
    ''' </summary>
    Private Function func_getyear() As Short
        Dim res As String = ""
        get_token() 'get (
        get_token()
        Return 1
    End Function

    Private Function func_getmonth() As Short
        Dim res As String = ""
        get_token() 'get (
        get_token()
        Return 1
    End Function

    Private Function func_getday() As Short
        Dim res As String = ""
        get_token() 'get (
        get_token()
        Return 1
    End Function
    Private Function func_gethour() As Short
        Dim res As String = ""
        get_token() 'get (
        get_token()
        Return 1
    End Function
    Private Function func_getminute() As Short
        Dim res As String = ""
        get_token() 'get (
        get_token()
        Return 1
    End Function
    Private Function func_getsecond() As Short
        Dim res As String = ""
        get_token() 'get (
        get_token()
        Return 1
    End Function

    ''' <summary>
    ''' Two-argument pattern. get_exp puts back the token that ends each argument, so the get_token
    ''' calls re-read "," and later ")". A missing "(" or "," sets code 0 and returns 0, so basMain
    ''' stops with "Syntax error". Arguments are converted to Short on return from get_exp, so 2.6
    ''' arrives as 3. Parsed calls return 1 and append "func_getpid:a,b".
    ''' </summary>
    Private Function func_getpid() As Short
        Dim res As Short = 0
        get_token() 'get (
        Dim value0 As Short
        Dim value1 As Short
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        OutputText = OutputText & "func_getpid:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        res = 1
        get_token() ' get )
        Return res
    End Function

    ''' <summary>
    ''' getpidt, getpiddir and getpidtflag return the argument plus 60 as Short.
    ''' </summary>
    Private Function func_getpidt() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    Private Function func_getpiddir() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    Private Function func_getpidtflag() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    ''' <summary>
    ''' getpidkp, getpidki and getpidkd return Single, so fractions are kept: getpidkp(0.5) gives
    ''' 60.5.
    ''' </summary>
    Private Function func_getpidkp() As Single
        Dim res As Single
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    Private Function func_getpidki() As Single
        Dim res As Single
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    Private Function func_getpidkd() As Single
        Dim res As Single
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function

    ''' <summary>
    ''' Statement form of the two-argument pattern. Unlike getpid, it leaves ")" unread; basMain's
    ''' get_token after the call consumes it. It appends "setcfg:a,b" and returns 1, a value basMain
    ''' does not use. A missing "(" or "," sets code 0 and stops the run.
    ''' </summary>
    Private Function func_setcfgio() As Short
        Dim res As Short
        Dim value0, value1 As Short
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        OutputText = OutputText & "setcfg:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        res = 1
        Return res
    End Function

    ''' <summary>
    ''' Same pattern, with the trace prefix "setset:".
    ''' </summary>
    Private Function func_setset() As Short
        Dim res As Short
        Dim value0, value1 As Short
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        OutputText = OutputText & "setset:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        res = 1
        Return res
    End Function

    ''' <summary>
    ''' Same pattern, with the trace prefix "func_setled:".
    ''' </summary>
    Private Function func_setled() As Short
        Dim res As Short
        Dim value0, value1 As Short
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        OutputText = OutputText & "func_setled:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        res = 1
        Return res
    End Function

    ''' <summary>
    ''' The second argument is Single, so its fraction shows in the trace: setao(1, 2.5) appends
    ''' "func_setao:1,2.5".
    ''' </summary>
    Private Function func_setao() As Short
        Dim res As Short
        Dim value0 As Short
        Dim value1 As Single
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        OutputText = OutputText & "func_setao:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        res = 1
        Return res
    End Function

    ''' <summary>
    ''' Same two-argument pattern with Short arguments; res is set before the trace instead of
    ''' after, which does not change the result.
    ''' </summary>
    Private Function func_settimer() As Short
        Dim res As Short
        Dim value0, value1 As Short
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        res = 1
        OutputText = OutputText & "func_settimer:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        Return res
    End Function

    Private Function func_settimers() As Short
        Dim res As Short
        Dim value0, value1 As Short
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        res = 1
        OutputText = OutputText & "func_settimers:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        Return res
    End Function

    ''' <summary>
    ''' This and the following PID setters and setdo share the pattern. Both arguments are Short, so
    ''' setpidkp(1, 1.5) traces the second value as 2.
    ''' </summary>
    Private Function func_setpidt() As Short
        Dim res As Short
        Dim value0, value1 As Short
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        res = 1
        OutputText = OutputText & "setpidt:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        Return res
    End Function

    Private Function func_setpidkp() As Short
        Dim res As Short
        Dim value0, value1 As Short
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        res = 1
        OutputText = OutputText & "setpidkp:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        Return res
    End Function

    Private Function func_setpiddir() As Short
        Dim res As Short
        Dim value0, value1 As Short
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        res = 1
        OutputText = OutputText & "setpiddir:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        Return res
    End Function

    Private Function func_setpidki() As Short
        Dim res As Short
        Dim value0, value1 As Short
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        res = 1
        OutputText = OutputText & "setpidki:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        Return res
    End Function

    Private Function func_setpidkd() As Short
        Dim res As Short
        Dim value0, value1 As Short
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        res = 1
        OutputText = OutputText & "setpidkd:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        Return res
    End Function

    Private Function func_setdo() As Short
        Dim res As Short
        Dim value0, value1 As Short
        res = 0
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        OutputText = OutputText & "setdo:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        res = 1
        Return res
    End Function

    ''' <summary>
    ''' The maths names in the function table return the argument plus 60 as Short, by the
    ''' one-argument pattern. func_log also appends its result to OutputText.
    ''' </summary>
    Private Function func_abs() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    Private Function func_ln() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    Private Function func_log() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        OutputText = OutputText & "func_log:" & Format(res, "") & vbCrLf
        Return res
    End Function
    Private Function func_sin() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    Private Function func_cos() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    Private Function func_tan() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    ''' <summary>
    ''' Two-argument form that consumes ")" itself, like getpid, then appends "func_min:a,b" and
    ''' returns 1; max and pow below do the same.
    ''' </summary>
    Private Function func_min() As Short
        Dim res As Short = 0
        Dim value0 As Short
        Dim value1 As Short
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        get_token()
        OutputText = OutputText & "func_min:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        res = 1
        Return res
    End Function
    Private Function func_max() As Short
        Dim res As Short = 0
        Dim value0 As Short
        Dim value1 As Short
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        get_token()
        OutputText = OutputText & "func_max:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        res = 1
        Return res
    End Function
    Private Function func_sqrt() As Short
        Dim res As Short
        Dim value As String = ""
        get_token() 'get (
        get_token()
        level2(value)
        res = Val(value) + 60 ' get 60 offset
        Return res
    End Function
    Private Function func_pow() As Short
        Dim res As Short = 0
        Dim value0 As Short
        Dim value1 As Short
        get_token() 'get (
        If InStr("(", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value0)
        get_token()
        If InStr(",", FrmD.token) = 0 Then m_errno = 0 : Exit Function
        get_exp(value1)
        get_token()
        OutputText = OutputText & "func_pow:" & Format(value0, "") & "," & Format(value1, "") & vbCrLf
        res = 1
        Return res
    End Function

    ''' <summary>
    ''' floor and ceil consume two tokens and, having no Return, give the Short default 0.
    ''' </summary>
    Private Function func_floor() As Short
        Dim res As Short
        get_token()
        get_token()
    End Function

    Private Function func_ceil() As Short
        Dim res As Short
        get_token()
        get_token()
    End Function

    ' push a procedure return location static variable
    Private Sub gpush(ByRef S As Short)
        FrmD.gtos = FrmD.gtos + 1
        ReDim Preserve FrmD.GoSubStack(FrmD.gtos)
        FrmD.GoSubStack(FrmD.gtos - 1) = S
    End Sub

    ' pop a proc return location
    Private Function gpop() As Short
        If FrmD.gtos < 1 Then
            m_errno = 13 : Exit Function
        Else
            gpop = FrmD.GoSubStack(FrmD.gtos - 1)
            FrmD.gtos = FrmD.gtos - 1
            ReDim Preserve FrmD.GoSubStack(FrmD.gtos)
        End If
    End Function

    ' entry point no parameter functions.
    Private Sub get_exp(ByRef result As Object)
        get_token()
        If FrmD.token = "" Then
            serror(2) ' no expression present
            Exit Sub 'function ends anyway 
        End If
        level2(result)
        putback()
    End Sub

    ' add /subtract two terms
    Private Sub level2(ByRef result As Object)
        Dim op As String
        Dim hold As String = ""
        level3(result)
        op = FrmD.token
        Do Until Not (op = "+" Or op = "-")
            get_token()
            level3(hold)
            arith(op, result, hold)
            op = FrmD.token
        Loop
    End Sub

    ' add /subtract mod two terms
    Private Sub level3(ByRef result As Object)
        Dim op As String
        Dim hold As String = ""
        level4(result)
        op = FrmD.token
        ' mod binds looser than *, so "7 mod 4*2" is 7 mod 8 = 7.
        Do Until Not (op = "mod")
            get_token()
            level4(hold)
            arith(op, result, hold)
            op = FrmD.token
        Loop
    End Sub

    ' multiply /divide /power two terms 
    Private Sub level4(ByRef result As Object)
        Dim op As String
        Dim hold As String = ""
        level5(result)
        op = FrmD.token
        ' % is evaluated by arith as a remainder at the same level as * and /.
        Do Until Not (op = "*" Or op = "/" Or op = "%")
            get_token()
            level5(hold)
            arith(op, result, hold)
            op = FrmD.token
        Loop
    End Sub

    '   power and process an exponent
    Private Sub level5(ByRef result As Object)
        Dim hold As String
        hold = ""
        level6(result)
        ' ^ groups from the left, so 2^3^2 is (2^3)^2 = 64.
        Do While FrmD.token = "^"
            get_token()
            level6(hold)
            arith("^", result, hold)
        Loop
    End Sub

    ' deal with unary rather than works
    Private Sub level6(ByRef result As Object)
        Dim op As String
        op = ""
        ' And binds tighter than Or, so a "-" token is taken as a sign whatever its type, and "+"
        ' only as a delimiter. The sign is applied after level7, before any ^, so -2^2 gives
        ' (-2)^2 = 4.
        If (FrmD.token_type = SYM_DELIMITER) And FrmD.token = "+" Or FrmD.token = "-" Then
            op = FrmD.token
            get_token()
        End If
        level7(result)
        If op <> "" Then
            unary(op, result)
        End If
    End Sub

    ' process a parenthesized expression
    Private Sub level7(ByRef result As Object)
        ' A missing ")" is reported as code 1, and one token is still consumed.
        If FrmD.token = "(" And FrmD.token_type = SYM_DELIMITER Then
            get_token()
            level2(result)
            If FrmD.token <> ")" Then
                serror(1) ' unbalanced parentheses
            End If
            get_token()
        Else : primitive(result)
        End If
    End Sub

    ' get the value of a number of a variable
    Private Sub primitive(ByRef result As String)
        Dim hold As String = ""
        Dim temp As Boolean
        Select Case FrmD.token_type
            ' A delimiter such as ")" or the end of the text gives 0 and consumes nothing.
            Case SYM_DELIMITER 'no expression present
                result = CStr(0)
            ' A few names are evaluated here by reading "(" and then the argument through level2.
            ' Any other name is looked up as a variable, and the get_token after the Select moves
            ' past ")" or past the name.
            Case SYM_VARIABLE
                Select Case FrmD.token
                    Case "cos"
                        get_token() 'get (
                        get_token()
                        level2(hold)
                        result = Math.Cos(Val(hold))
                    Case "exp"
                        get_token() 'get (
                        get_token()
                        level2(hold)
                        result = Math.Exp(Val(hold))
                    Case "log"
                        get_token() 'get (
                        get_token()
                        level2(hold)
                        result = Math.Log(Val(hold))
                    Case "sin"
                        get_token() 'get (
                        get_token()
                        level2(hold)
                        result = Math.Sin(Val(hold))
                    Case "sqr"
                        get_token() 'get (
                        get_token()
                        level2(hold)
                        result = Math.Sqrt(Val(hold))
                    Case "tan"
                        get_token() 'get (
                        get_token()
                        level2(hold)
                        result = Math.Tan(Val(hold))
                    Case Else
                        result = find_var(FrmD.token, temp)
                End Select
                get_token()
            Case SYM_NUMBER
                ' Whole-number text is turned into a number with Val.
                result = Val(FrmD.token)
                get_token()
            ' Functions are dispatched on their text. Each func_* leaves ")" as the current token,
            ' which the get_token after the Select passes. A function name not listed here leaves
            ' result unchanged.
            Case SYM_FUNCTION
                Select Case FrmD.token
                    Case "getai"
                        result = func_getai()
                    Case "getcfgio"
                        result = func_getcfgio()
                    Case "gettimer"
                        result = func_gettimer()
                    Case "gettimers"
                        result = func_gettimers()
                    Case "getao"
                        result = func_getao()
                    Case "getdi"
                        result = func_getdi()
                    Case "getdo"
                        result = func_getdo()
                    Case "getset"
                        result = func_getset()
                    Case "getpid"
                        result = func_getpid()

                    Case "getpidt"
                        result = func_getpidt()
                    Case "getpidtflag"
                        result = func_getpidtflag()
                    Case "getpidkp"
                        result = func_getpidkp()
                    Case "getpidki"
                        result = func_getpidki()
                    Case "getpidkd"
                        result = func_getpidkd()

                    Case "abs"
                        result = func_abs()
                    Case "ln"
                        result = func_ln()
                    Case "log"
                        result = func_log()
                    Case "sin"
                        result = func_sin()
                    Case "cos"
                        result = func_cos()
                    Case "tan"
                        result = func_tan()
                    Case "min"
                        result = func_min()
                    Case "max"
                        result = func_max()
                    Case "sqrt"
                        result = func_sqrt()
                    Case "pow"
                        result = func_pow()
                    Case "floor"
                        result = func_floor()
                    Case "ceil"
                        result = func_ceil()

                    Case "getyear"
                        result = func_getyear()
                    Case "getmonth"
                        result = func_getmonth()
                    Case "getday"
                        result = func_getday()
                    Case "gethour"
                        result = func_gethour()
                    Case "getminute"
                        result = func_getminute()
                    Case "getsecond"
                        result = func_getsecond()
                End Select
                get_token()
            Case SYM_NUMBER_FLT
                ' Decimal text is converted with CSng, for example "0.5" as produced from ".5".
                result = CSng(FrmD.token)
                get_token()
            Case SYM_QUOTE
                ' A quoted string becomes the value itself; arithmetic on it goes through Val, so
                ' text that is not numeric counts as 0.
                result = FrmD.token
                get_token()
            Case Else
                ' Any other token type, such as a command word inside an expression, is reported
                ' as code 0 without consuming it.
                serror(0) ' syntax error
        End Select
    End Sub

    ' perform the specified arithmetic 
    Private Sub arith(ByRef o As String, ByRef R As Object, ByRef h As Object)
        Dim i, j, t As Object

        On Error GoTo arith_err
        Select Case o
            Case "-"
                R = Val(R) - Val(h)
            Case "+"
                R = Val(R) + Val(h)
            Case "mod"
                R = Val(R) Mod Val(h)
            Case "*"
                R = Val(R) * Val(h)
            Case "/"
                ' if the number is floating point the "/" has to be
                ' real division, not rounding
                R = R / h
            Case "%"
                ' Remainder via integer division: for 7 % 3, t = 2 and R = 7 - 6 = 1.
                t = R \ h
                R = R - (t * h)
            Case "^"
                ' R ^ h by repeated multiplication,
                ' for example 2^3 = 8, 4^0 = 1 and 0^3 = 0
                j = R
                If h = 0 Then
                    R = 1
                    Exit Sub
                End If
                ' Multiplies by the original base j, h - 1 more times.
                For t = h - 1 To 1 Step -1
                    R = R * j
                Next
        End Select
arith_err:
    End Sub

    ' reverse the sign 
    Private Sub unary(ByRef o As String, ByRef R As Object)
        If o = "-" Then R = -R
    End Sub

    ' assign a value to a variable .
    Private Sub set_var(ByRef Name As String, ByRef aVar As Object)
        On Error GoTo set_err
        Dim t As Short
        'see if variable is already in table if so updata its value
        For t = 0 To FrmD.VarNumber - 1
            If Name = FrmD.VarD(t).Name Then
                FrmD.VarD(t).value = aVar
                Exit Sub
            End If
        Next
        ' new variable so put in the global table
        FrmD.VarNumber = FrmD.VarNumber + 1
        ReDim Preserve FrmD.VarD(FrmD.VarNumber)
        FrmD.VarD(FrmD.VarNumber - 1).Name = Name
        FrmD.VarD(FrmD.VarNumber - 1).value = aVar
        Exit Sub
set_err:
    End Sub

    ' find the value of a variable
    Private Function find_var(ByRef S As String, Optional ByRef ExistFlag As Boolean = False) As Object
        On Error GoTo find_err
        ' ExistFlag is True if the variable is found, otherwise False.
        ExistFlag = False
        Dim i As Short
        Dim result As Object
        For i = 0 To FrmD.VarNumber - 1
            If S = FrmD.VarD(i).Name Then
                result = FrmD.VarD(i).value : ExistFlag = True : Return result
            End If
        Next

        serror(4) ' not a variable
        Return 0
find_err:
        ' on an error return the value found so far
        Return result
    End Function

    ' display a syntax error
    Public Function serror(ByRef errno As Short) As String
        Dim p, l, t As Short
        Dim msglist(20) As String
        Dim temp As String = ""
        'first,put all of the error val or msg into one list
        msglist(0) = "Syntax error"
        msglist(1) = "unbalanced parentheses"
        msglist(2) = "no expression present"
        msglist(3) = "equals sign expected "
        msglist(4) = "not a varlible"
        msglist(5) = "label table full "
        msglist(6) = "duplicate label "
        msglist(7) = "undefined label "
        msglist(8) = "THEN expected " ' should not be changed the case here
        msglist(9) = "TO expected "
        msglist(10) = "too many nested FOR loops"
        msglist(11) = "NEXT without for"
        msglist(12) = "too many  nested GOSUB"
        msglist(13) = "too long val name"
        msglist(14) = "no engry memory space"
        'then find out the line number and error's msg
        p = FrmD.ProgStrIndex - Len(FrmD.token) ' get the index that is befor token
        l = 0
        t = 1
        Dim loc As Short
        For loc = 0 To p - 1
            If Mid(FrmD.ProgStr, loc + 1, 1) = vbCr Then t = t + 1
        Next
        ' t is the line number
        If errno >= 0 And errno < SYM_GETTIMERS Then temp = "Line " & Format(t, "") & ":" & msglist(errno)
        m_errno = errno
        Return temp
    End Function

    ' get a token
    Private Function get_token() As Short
        FrmD.token_type = 0
        FrmD.Tok = 0
        ' End of text always gives an empty token with Tok = SYM_FINISHED (10, same as
        ' SYM_SETCFGIO). Every end-of-program loop tests for that value.
        If FrmD.ProgStrIndex >= Len(FrmD.ProgStr) Then
            FrmD.token = ""
            FrmD.Tok = SYM_FINISHED
            FrmD.token_type = SYM_DELIMITER
            Return FrmD.token_type
        End If

        Do While iswhite(Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1))
            FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1 ' skip over white space
        Loop

        ' check for CR
        If Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1) = vbCr Then
            FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
            FrmD.Tok = SYM_EOL : FrmD.token = vbCr : FrmD.token_type = SYM_DELIMITER
            Return FrmD.token_type
        End If
        ' for rem == remarks
        If InStr("'", Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1)) > 0 Then
            FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
            While Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1) <> vbCr
                If FrmD.ProgStrIndex >= Len(FrmD.ProgStr) Then
                    FrmD.token = ""
                    FrmD.Tok = SYM_FINISHED
                    FrmD.token_type = SYM_DELIMITER
                    Return FrmD.token_type
                End If
                FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
            End While
            FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
            FrmD.Tok = SYM_EOL : FrmD.token = vbCr : FrmD.token_type = SYM_DELIMITER
            Return FrmD.token_type
        End If
        ' here is check the                 +      -      *      ^      /      %       =      ;      (      )      ,      >      <
        If InStr("+-*^/%=;(),><", Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1)) > 0 Then
            FrmD.token = Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1) ' operator
            FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
            FrmD.token_type = SYM_DELIMITER
            Return FrmD.token_type
        End If
        ' the mod operator
        If Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 3) = "mod" Then
            FrmD.token = Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 3)
            FrmD.ProgStrIndex = FrmD.ProgStrIndex + 3
            FrmD.token_type = SYM_DELIMITER
            Return FrmD.token_type
        End If
        ' quoted string
        If Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1) = """" Then
            FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
            FrmD.token = ""
            Do While Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1) <> """" And Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1) <> vbCr

                FrmD.token = FrmD.token + Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1)
                FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
            Loop
            If Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1) = vbCr Then serror(1)
            FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
            FrmD.token_type = SYM_QUOTE
            Return FrmD.token_type
        End If
        ' getting number 
        If isdigit(Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1)) Or Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1) = "." Then
            Dim Float_Flag As Boolean = False
            FrmD.token = ""
            ' let readFrmD.token
            If Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1) = "." Then
                ' A leading "." gets a "0" in front, so ".5" becomes "0.5"; a "." not followed by
                ' a digit is code 0.
                FrmD.token = "0" & Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1)
                FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
                Float_Flag = True
                If Not isdigit(Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1)) Then serror(0)
            End If
            ' here add the support to float value
            While Not isdelim(Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1))
                If Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1) = "." Then
                    If Float_Flag Then
                        serror(0)
                    Else : Float_Flag = True
                    End If
                End If

                FrmD.token = FrmD.token + Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1)
                FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1

            End While
            If Float_Flag Then
                FrmD.Float_Number_Flag = True ' see the prim function
                FrmD.token_type = SYM_NUMBER_FLT
            Else
                FrmD.token_type = SYM_NUMBER
            End If
            Return FrmD.token_type
        End If

        ' reading variable or a command  or function
        If isalpha(Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1)) Then
            FrmD.token = ""
            While Not isdelim(Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1))
                FrmD.token = FrmD.token + Mid(FrmD.ProgStr, FrmD.ProgStrIndex + 1, 1)
                FrmD.ProgStrIndex = FrmD.ProgStrIndex + 1
            End While
            FrmD.token_type = SYM_STRING ' might be a var 
        End If
        'see if a string is in table
        If FrmD.token_type = SYM_STRING Then
            FrmD.Tok = look_up(FrmD.token) 'convert to intrcode
            If FrmD.Tok = 0 Then
                FrmD.Tok = look_func(FrmD.token)
                If FrmD.Tok = 0 Then
                    FrmD.token_type = SYM_VARIABLE
                Else
                    FrmD.token_type = SYM_FUNCTION
                End If
            Else
                FrmD.token_type = SYM_COMMAND
            End If
        End If
        Return FrmD.token_type
    End Function

    ' return a token to the input stream
    Private Sub putback()
        FrmD.ProgStrIndex = FrmD.ProgStrIndex - Len(FrmD.token)
    End Sub

    ' look up a token's internal rep in the token table
    Private Function look_up(ByRef S As String) As Short
        Dim i As Short
        Dim value As Short = 0
        If Len(S) > SYM_SETPIDT Then serror(13) ' too long name

        For i = 0 To FrmD.CmdNumber - 1
            If FrmD.CmdD(i).Name = S Then value = FrmD.CmdD(i).Tok : Exit For
        Next
        Return value ' unknown command command
    End Function

    ''' <summary>
    ''' Compares with LCase on both sides and returns the first match. A name over 20 characters is
    ''' reported as code 13.
    ''' </summary>
    Private Function look_func(ByRef S As String) As Short
        Dim i As Short
        Dim value As Short = 0
        If Len(S) > SYM_GETPIDTFLAG Then
            serror(13) ' too long name
        End If
        For i = 0 To FrmD.FuncNumber - 1
            If LCase(FrmD.FuncD(i).Name) = LCase(S) Then value = FrmD.FuncD(i).Tok : Exit For
        Next
        Return value ' unknown command command
    End Function

    ''' <summary>
    ''' Space, tab, CR and the null character end a word or number. "." is not in the set, which
    ''' lets numbers keep their decimal point.
    ''' </summary>
    Private Function isdelim(ByRef c As String) As Boolean
        If InStr(";,+-<>/*%^=() ", c) > 0 _
            Or c = vbTab Or c = vbCr Or c = vbNullChar Then Return True
        Return False
    End Function

    ' return true if c is a white space 
    Private Function iswhite(ByRef c As String) As Boolean
        If c = " " Or c = vbTab Then Return True
        Return False
    End Function

    'Return true if s is a letter
    Private Function isalpha(ByRef S As String) As Boolean
        Dim C As String
        C = Microsoft.VisualBasic.Left(S, 1)
        isalpha = False
        If (C >= "a" And C <= "z") Or (C >= "A" And C <= "Z") Then
            isalpha = True
        End If
    End Function

    ' return true if c is a number  the original is (c>=0 and c<9)
    Private Function isdigit(ByRef S As String) As Boolean
        Dim C As String
        C = Left(S, 1)
        isdigit = 0
        If (C >= "0" And C <= "9") Or C = "." Then
            isdigit = 1
        End If
    End Function

    ''' <summary>
    ''' Fills both lookup tables. CmdNumber is 17 (SYM_SETPIDKP), matching the 17 commands added
    ''' below. ReDim allocates one extra slot that the searches, which run to count - 1, never
    ''' reach.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Dim i As Short
        ' initialize all of the command tokens 
        FrmD.CmdNumber = SYM_SETPIDKP

        'this is for the basic token table
        ReDim FrmD.CmdD(FrmD.CmdNumber)

        'i = 0 is for print
        i = 0
        ' Each entry stores a lowercase name with its code and advances i.
        FrmD.CmdD(i).Name = "print" : FrmD.CmdD(i).Tok = SYM_PRINT : i = i + 1 'PRINT
        FrmD.CmdD(i).Name = "input" : FrmD.CmdD(i).Tok = SYM_INPUT : i = i + 1 'INPUT
        'program control
        FrmD.CmdD(i).Name = "if" : FrmD.CmdD(i).Tok = SYM_IF : i = i + 1 'IF
        FrmD.CmdD(i).Name = "then" : FrmD.CmdD(i).Tok = SYM_THEN : i = i + 1 'THEN
        FrmD.CmdD(i).Name = "goto" : FrmD.CmdD(i).Tok = SYM_GOTO : i = i + 1 'GOTO
        'loop control
        FrmD.CmdD(i).Name = "for" : FrmD.CmdD(i).Tok = SYM_FOR : i = i + 1 'FOR
        FrmD.CmdD(i).Name = "next" : FrmD.CmdD(i).Tok = SYM_NEXT : i = i + 1 'NEXT
        FrmD.CmdD(i).Name = "to" : FrmD.CmdD(i).Tok = SYM_TO : i = i + 1 'TO
        FrmD.CmdD(i).Name = "gosub" : FrmD.CmdD(i).Tok = SYM_GOSUB : i = i + 1 'GOSUB
        FrmD.CmdD(i).Name = "return" : FrmD.CmdD(i).Tok = SYM_RETURN : i = i + 1 'RETURN
        FrmD.CmdD(i).Name = "end" : FrmD.CmdD(i).Tok = SYM_END : i = i + 1 'END
        FrmD.CmdD(i).Name = "else" : FrmD.CmdD(i).Tok = SYM_ELSE : i = i + 1 'ELSE
        FrmD.CmdD(i).Name = "elseif" : FrmD.CmdD(i).Tok = SYM_ELSEIF : i = i + 1 'ELSEIF
        FrmD.CmdD(i).Name = "do" : FrmD.CmdD(i).Tok = SYM_DO : i = i + 1 'DO
        FrmD.CmdD(i).Name = "loop" : FrmD.CmdD(i).Tok = SYM_LOOP : i = i + 1 'LOOP
        FrmD.CmdD(i).Name = "until" : FrmD.CmdD(i).Tok = SYM_UNTIL : i = i + 1 'UNTIL
        FrmD.CmdD(i).Name = "doevents" : FrmD.CmdD(i).Tok = SYM_DOEVENTS : i = i + 1 'DOEVENTS

        ' initialize the function tokens
        FrmD.FuncNumber = 46 ' 46 io and pid +
        'this is for the extern function token table
        ReDim FrmD.FuncD(FrmD.FuncNumber)
        ' FuncNumber is 46 and 46 names follow, filling FuncD(0) to FuncD(45); look_func stops at
        ' the first match.
        i = 0
        FrmD.FuncD(i).Name = "getai" : FrmD.FuncD(i).Tok = SYM_GETAI : i = i + 1 'analog input GETAI
        FrmD.FuncD(i).Name = "getao" : FrmD.FuncD(i).Tok = SYM_GETAO : i = i + 1 'analog output GETAO
        FrmD.FuncD(i).Name = "getdi" : FrmD.FuncD(i).Tok = SYM_GETDI : i = i + 1 'logic input GETDI
        FrmD.FuncD(i).Name = "getdo" : FrmD.FuncD(i).Tok = SYM_GETDO : i = i + 1 'logic output GETDO 
        FrmD.FuncD(i).Name = "getset" : FrmD.FuncD(i).Tok = SYM_GETSET : i = i + 1 'set parameter GETSET 
        FrmD.FuncD(i).Name = "getcfgio" : FrmD.FuncD(i).Tok = SYM_GETCFGIO : i = i + 1 'get io GETCFGIO
        FrmD.FuncD(i).Name = "gettimer" : FrmD.FuncD(i).Tok = SYM_GETTIMER : i = i + 1 'get timer GETTIMER
        FrmD.FuncD(i).Name = "setao" : FrmD.FuncD(i).Tok = SYM_SETAO : i = i + 1 'set analog output SETAO
        FrmD.FuncD(i).Name = "setdo" : FrmD.FuncD(i).Tok = SYM_SETDO : i = i + 1 'set logic output SETDO
        FrmD.FuncD(i).Name = "setcfgio" : FrmD.FuncD(i).Tok = SYM_SETCFGIO : i = i + 1 'set io SETCFGIO
        FrmD.FuncD(i).Name = "settimer" : FrmD.FuncD(i).Tok = SYM_SETTIMER : i = i + 1 'set timer SETTIMER
        FrmD.FuncD(i).Name = "setset" : FrmD.FuncD(i).Tok = SYM_SETSET : i = i + 1 'set parameter SETSET
        FrmD.FuncD(i).Name = "setled" : FrmD.FuncD(i).Tok = SYM_SETLED : i = i + 1 'set led SETLED
        FrmD.FuncD(i).Name = "setpidt" : FrmD.FuncD(i).Tok = SYM_SETPIDT : i = i + 1 'set PIDT SETPIDT
        FrmD.FuncD(i).Name = "setpidkp" : FrmD.FuncD(i).Tok = SYM_SETPIDKP : i = i + 1 'set PIDKP SETPIDKP
        FrmD.FuncD(i).Name = "setpidki" : FrmD.FuncD(i).Tok = SYM_SETPIDKI : i = i + 1 'set PIDKI SETPIDKI
        FrmD.FuncD(i).Name = "setpidkd" : FrmD.FuncD(i).Tok = SYM_SETPIDKD : i = i + 1 'set PIDKD SETPIDKD
        FrmD.FuncD(i).Name = "getpid" : FrmD.FuncD(i).Tok = SYM_GETPID : i = i + 1 'get pid var GETPID
        FrmD.FuncD(i).Name = "getpidt" : FrmD.FuncD(i).Tok = SYM_GETPIDT : i = i + 1 'get pid T GETPIDT
        FrmD.FuncD(i).Name = "getpidkp" : FrmD.FuncD(i).Tok = SYM_GETPIDKP : i = i + 1 'get pid KP GETPIDKP
        FrmD.FuncD(i).Name = "getpidki" : FrmD.FuncD(i).Tok = SYM_GETPIDKI : i = i + 1 'get pid KI GETPIDKI
        FrmD.FuncD(i).Name = "getpidkd" : FrmD.FuncD(i).Tok = SYM_GETPIDKD : i = i + 1 'get pid KD GETPIDKD
        FrmD.FuncD(i).Name = "getpidtflag" : FrmD.FuncD(i).Tok = SYM_GETPIDTFLAG : i = i + 1 'get pid T flag GETPIDTFLAG
        FrmD.FuncD(i).Name = "getpiddir" : FrmD.FuncD(i).Tok = SYM_GETPIDDIR : i = i + 1 'get pid direction GETPIDDIR
        FrmD.FuncD(i).Name = "setpiddir" : FrmD.FuncD(i).Tok = SYM_SETPIDDIR : i = i + 1 'set pid direction SETPIDDIR
        FrmD.FuncD(i).Name = "gettimers" : FrmD.FuncD(i).Tok = SYM_GETTIMERS : i = i + 1 'get timers GETTIMERS
        FrmD.FuncD(i).Name = "settimers" : FrmD.FuncD(i).Tok = SYM_SETTIMERS : i = i + 1 'set timers SETTIMERS
        FrmD.FuncD(i).Name = "settimers" : FrmD.FuncD(i).Tok = SYM_SETTIMERS : i = i + 1 'set timers SETTIMERS
        'maths function
        FrmD.FuncD(i).Name = "abs" : FrmD.FuncD(i).Tok = SYM_ABS : i = i + 1
        FrmD.FuncD(i).Name = "ln" : FrmD.FuncD(i).Tok = SYM_LN : i = i + 1
        FrmD.FuncD(i).Name = "log" : FrmD.FuncD(i).Tok = SYM_LOG : i = i + 1
        FrmD.FuncD(i).Name = "sin" : FrmD.FuncD(i).Tok = SYM_SIN : i = i + 1
        FrmD.FuncD(i).Name = "cos" : FrmD.FuncD(i).Tok = SYM_COS : i = i + 1
        FrmD.FuncD(i).Name = "tan" : FrmD.FuncD(i).Tok = SYM_TAN : i = i + 1
        FrmD.FuncD(i).Name = "min" : FrmD.FuncD(i).Tok = SYM_MIN : i = i + 1
        FrmD.FuncD(i).Name = "max" : FrmD.FuncD(i).Tok = SYM_MAX : i = i + 1
        FrmD.FuncD(i).Name = "sqrt" : FrmD.FuncD(i).Tok = SYM_SQRT : i = i + 1
        FrmD.FuncD(i).Name = "pow" : FrmD.FuncD(i).Tok = SYM_POW : i = i + 1
        FrmD.FuncD(i).Name = "floor" : FrmD.FuncD(i).Tok = SYM_FLOOR : i = i + 1
        FrmD.FuncD(i).Name = "ceil" : FrmD.FuncD(i).Tok = SYM_CEIL : i = i + 1
        ' datatime function
        FrmD.FuncD(i).Name = "getyear" : FrmD.FuncD(i).Tok = SYM_GETYEAR : i = i + 1
        FrmD.FuncD(i).Name = "getmonth" : FrmD.FuncD(i).Tok = SYM_GETMONTH : i = i + 1
        FrmD.FuncD(i).Name = "getday" : FrmD.FuncD(i).Tok = SYM_GETDAY : i = i + 1
        FrmD.FuncD(i).Name = "gethour" : FrmD.FuncD(i).Tok = SYM_GETHOUR : i = i + 1
        FrmD.FuncD(i).Name = "getminute" : FrmD.FuncD(i).Tok = SYM_GETMINUTE : i = i + 1
        FrmD.FuncD(i).Name = "getsecond" : FrmD.FuncD(i).Tok = SYM_GETSECOND : i = i + 1

    End Sub

    ''' <summary>
    ''' The tables are built once per instance, here.
    ''' </summary>
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Evaluates one expression without the label scan, and without resetting m_errno, the stacks
    ''' or variables. Text after the expression is ignored, and an empty expression gives 0. The
    ''' value is converted to Single on return from level2.
    ''' </summary>
    Public Function calc_exp(ByRef aStr As String) As Single
        ' Lowercasing makes names case-insensitive. The tokenizer recognises only vbCr as a line
        ' end.
        FrmD.ProgStr = geCls.StrChangeStrCharToChar(LCase(aStr), vbCrLf, vbCr)
        FrmD.ProgStrIndex = 0
        get_token()
        If FrmD.token = "" Then
            Return 0
        End If
        Dim result As Single
        level2(result)
        Return result

    End Function

    ' interpret an entire program 
    Public Function basMain(ByRef BasStr As String) As Short
        ' Lowercasing makes keywords and names case-insensitive. VarNumber is not reset, so
        ' variables from an earlier run on the same instance remain.
        FrmD.ProgStr = geCls.StrChangeStrCharToChar(LCase(BasStr), vbCrLf, vbCr)
        FrmD.ProgStrIndex = 0
        FrmD.LabelNumber = 0
        ' 1000 is the no-error marker. Any code stored during the label scan or a statement stops
        ' the loop at its next pass.
        m_errno = 1000 'change from 0 to1000 after
        ' Labels are collected first, so GOTO and GOSUB can jump forward.
        scan_labels()
        FrmD.ftos = 0 ' init and reinitial .
        FrmD.ftosdo = 0
        FrmD.gtos = 0
        OutputText = ""
        FrmD.ProgStrIndex = 0
        FrmD.doctrlcount = 0
        Do
            ' Errors are checked at the start of each pass, so the statement that set a code
            ' finishes first.
            If m_errno = 1000 Then
                FrmD.token_type = get_token()
                ' check for assignment statement
                If FrmD.token_type = SYM_VARIABLE Then
                    putback()
                    assignment()
                ElseIf FrmD.token_type = SYM_NUMBER Then
                    ' Numeric labels at the start of a line are skipped; Continue Do goes to the
                    ' Loop Until test.
                    Continue Do 'ignore line numbers
                ElseIf FrmD.token_type = SYM_FUNCTION Then
                    ' As a statement, only the set functions run, and the get_token after each
                    ' consumes ")". Any other function name ends the run with m_errno still at
                    ' 1000.
                    Select Case FrmD.Tok
                        Case SYM_SETAO
                            func_setao()
                            get_token()
                            Continue Do
                        Case SYM_SETDO
                            func_setdo()
                            get_token()
                            Continue Do
                        Case SYM_SETCFGIO
                            func_setcfgio()
                            get_token()
                            Continue Do
                        Case SYM_SETSET
                            func_setset()
                            get_token()
                            Continue Do
                        Case SYM_SETLED
                            func_setled()
                            get_token()
                            Continue Do
                        Case SYM_SETTIMER
                            func_settimer()
                            get_token()
                            Continue Do
                        Case SYM_SETTIMERS
                            func_settimers()
                            get_token()
                            Continue Do
                        Case SYM_SETPIDT
                            func_setpidt()
                            get_token()
                            Continue Do
                        Case SYM_SETPIDKP
                            func_setpidkp()
                            get_token()
                            Continue Do
                        Case SYM_SETPIDKI
                            func_setpidki()
                            get_token()
                            Continue Do
                        Case SYM_SETPIDKD
                            func_setpidkd()
                            get_token()
                            Continue Do
                        Case SYM_SETPIDDIR
                            func_setpiddir()
                            get_token()
                            Continue Do
                        Case Else
                            Exit Function
                    End Select
                Else
                    ' Commands are dispatched on their code; the handlers leave the cursor where
                    ' the next statement begins.
                    Select Case FrmD.Tok
                        Case SYM_PRINT
                            Myprint()
                        Case SYM_GOTO
                            exec_goto()
                        Case SYM_IF
                            exec_if()
                        Case SYM_FOR
                        Case SYM_NEXT
                            mynext()
                        Case SYM_INPUT
                            myinput()
                        Case SYM_GOSUB
                            mygosub()
                        Case SYM_RETURN
                            greturn()
                        Case SYM_ELSEIF
                            myelse()
                        Case SYM_ELSE
                            myelse()
                        ' "end if" skips the rest of its line. END followed by anything else puts
                        ' that token back and ends the run.
                        Case SYM_END
                            get_token()
                            If FrmD.Tok = SYM_IF Then
                                find_eol()
                            Else : putback() : Return 0
                            End If
                        Case SYM_DO
                            exec_do()
                        Case SYM_LOOP
                            myloop()
                        Case SYM_EOL
                            ' do nothing
                        Case SYM_DOEVENTS
                            ' do nothing
                        Case SYM_FINISHED
                            ' do nothing
                        Case Else
                            ' An unknown statement start is reported as code 0 and ends the run.
                            serror(0)
                            Exit Function
                    End Select
                End If
            Else : serror(m_errno) : Return 0
            End If
        Loop Until FrmD.Tok = SYM_FINISHED
        ' Every exit returns 0; the caller reads the outcome from m_errno and OutputText.
        Return 0
    End Function
End Class
