''' <summary>
''' Runs fan selections and flat-belt transmission calculations through functions of a native
''' library, which relies on a separately launched background web-service executable. SearchFan
''' turns an input record into string arguments for Blackbox and calls it two times for types 1 and
''' 2 or three times for type 4, varying the execution code or the motor range. GetTransmission
''' makes one Flachriementrieb call. Each call writes a text reply into a pre-sized string buffer,
''' which is fetched again through GetWebserviceLastResult when the reply needs more room, and the
''' reply is parsed into the shared DataSet fields results or beltResults. Both DataSets are created
''' on first parse and keep accumulating rows across calls, since nothing here clears them.
''' </summary>
Public Class GebhardtClass


    ''' <summary>
    ''' Executions class
    ''' </summary>
    Public Enum EXECUTION As Integer
        ''' <summary>
        ''' SearchFan accepts exec values 0 to 3 in this order and sends the member name as the
        ''' execution string on its first pass; the second pass sends L, T, K or K1 instead.
        ''' </summary>
        E0 = 0
        E2 = 1
        E4 = 2
        E6 = 3
    End Enum

    ''' <summary>
    ''' Type class
    ''' </summary>
    Public Enum TYPE As Integer
        ''' <summary>
        ''' SearchFan does not test against these values; it compares inputvalue.type with 1, 2 and
        ''' 4 as listed in TypeFan.
        ''' </summary>
        FORWARD = 0
        BACKWARD = 1
        PLUGFAN = 2
    End Enum

    ''' <summary>
    ''' Fan types as SearchFan reads them: 1 ADH 00, 2 RDH 00, 4 RLM 50.
    ''' </summary>
    Public Enum TypeFan As Integer
        forwardblades = 1
        backwardblades = 2
        ''' <summary>
        ''' Type 4 also changes the drive string, clears the execution code and switches SearchFan
        ''' to its three-pass motor range search.
        ''' </summary>
        plugfan = 4
    End Enum

    ''' <summary>
    ''' Dataset Results containing the objets
    ''' </summary>
    Public results As DataSet
    ''' <summary>
    ''' Created by the belt parser with 18 string columns, so it stays Nothing until a
    ''' GetTransmission reply with a positive length arrives; results likewise stays Nothing until a
    ''' SearchFan reply is parsed.
    ''' </summary>
    Public beltResults As DataSet

    ''' <summary>
    ''' Dll connectivity
    ''' </summary>
    Private Declare Function GetWebserviceStatus Lib "proselecta2_ws.dll" (ByVal erg As String, ByVal len As Integer) As Integer
    Private Declare Function StartWebservice Lib "proselecta2_ws.dll" (ByVal exefile As String, ByVal title As String, ByVal hide As Long) As Integer
    Private Declare Function StopWebservice Lib "proselecta2_ws.dll" () As Integer
    Private Declare Function SetWebserviceUrl Lib "proselecta2_ws.dll" (ByVal erg As String) As Integer
    Private Declare Function GetWebserviceCount Lib "proselecta2_ws.dll" () As Integer
    ''' <summary>
    ''' SearchFan sets this to 0 before its Blackbox calls and back to 1 after its loop.
    ''' </summary>
    Private Declare Function SetWebserviceCalculatePolynomials Lib "proselecta2_ws.dll" (ByVal nValue As Long) As Integer
    ''' <summary>
    ''' SearchFan and the start routine treat a return of 1 as running; any other value leads to
    ''' launching the executable.
    ''' </summary>
    Private Declare Function IsWebserviceRunning Lib "proselecta2_ws.dll" () As Integer
    Private Declare Function GetWebserviceErrors Lib "proselecta2_ws.dll" () As Integer
    Private Declare Function GetWebserviceVersion Lib "proselecta2_ws.dll" (ByVal erg As String, ByVal len As Integer) As Integer
    Private Declare Function GetWebserviceVenti Lib "proselecta2_ws.dll" (ByVal erg As String, ByVal len As Integer, ByVal index As Integer) As Integer
    Private Declare Function GetWebserviceRiemen Lib "proselecta2_ws.dll" (ByVal erg As String, ByVal len As Integer, ByVal index As Integer) As Integer
    ''' <summary>
    ''' Called with a buffer resized to the length a previous call reported, to read that reply in
    ''' full.
    ''' </summary>
    Private Declare Function GetWebserviceLastResult Lib "proselecta2_ws.dll" (ByVal erg As String, ByVal len As Integer) As Integer
    Public Declare Function Blackbox Lib "proselecta2_ws.dll" (ByVal erg As String, ByVal len As Integer, ByVal ANTRIEBSART As String, ByVal BAUREIHE As String, ByVal AUSFUEHRUNG As String, ByVal ATEX As String, ByVal ENTRAUCHER As String, ByVal T As String, ByVal T_EINHEIT As String, ByVal V As String, ByVal V_EINHEIT As String, ByVal DPT As String, ByVal DPFA As String, ByVal P_EINHEIT As String, ByVal EINBAUART As String, ByVal RHO1 As String, ByVal RHO_EINHEIT As String, ByVal Y As String, ByVal BAUGROESSE_MIN As String, ByVal BAUGROESSE_MAX As String, ByVal SUCH_MIN As String, ByVal SUCH_MAX As String, ByVal DREHZAHLRESERVE As String, ByVal VERLUSTBEIWERT As String, ByVal ETA_FILTER As String, ByVal C2_FILTER As String, ByVal BREITE_FILTER As String, ByVal BREITE_EINHEIT As String, ByVal HOEHE_FILTER As String, ByVal HOEHE_EINHEIT As String, ByVal FREQU_SP_STROM As String, ByVal ZUBEHOER As String, ByVal ZUBEHOER_ALLES As String, ByVal RIEMENTRIEB As String) As Integer
    ''' <summary>
    ''' Uses the same buffer and return-length convention as Blackbox; GetTransmission passes the 25
    ''' BeltArray entries in parameter order, then VERSION.
    ''' </summary>
    Public Declare Function Flachriementrieb Lib "proselecta2_ws.dll" (ByVal erg As String, ByVal len As Integer, ByVal A_MIN As String, ByVal A_V As String, ByVal B_V As String, ByVal C_DYN_V As String, ByVal C_V As String, ByVal C2_SOLL As String, ByVal D_M_MAX As String, ByVal DL_V As String, ByVal DW_V As String, ByVal DREH_TOLERANZ As String, ByVal EXP_P As String, ByVal FP_MIN As String, ByVal FQMAX As String, ByVal G_R_V As String, ByVal G_W_V As String, ByVal L10_H_MIN As String, ByVal LR_ANORD As String, ByVal MIN_ANTR As String, ByVal N_V_ZUL As String, ByVal N_V As String, ByVal NMOT As String, ByVal P_W_ZUL As String, ByVal P_W As String, ByVal PMOT As String, ByVal WELLD As String, ByVal VERSION As String) As Integer


    ''' <summary>
    ''' Searches the fan in Nicotra
    ''' </summary>
    ''' <returns>The number of matched results</returns>
    ''' <remarks>found results are stored in "results"</remarks>
    Public Function SearchFan(ByVal inputvalue As inputFan) As Long
        ' Returns -2 for exec outside 0 to 3, which is checked first, and -1 for a type other than
        ' 1, 2 or 4. Otherwise it returns the total row count of results, which includes rows from
        ' earlier searches and the first line of each reply. Both early returns happen before the
        ' polynomial setting is changed.
        Dim replyLength As Integer

        ' increase buffer artifically
        Dim orgBufnum As Integer = 1000

        Dim myVolume As String
        Dim myPressure As String
        ' The buffer is one character longer than the length passed to the library.
        Dim reply As String = Space(orgBufnum + 1)
        Dim act_dir As String

        ' start the background process if it is not running
        If IsWebserviceRunning() <> 1 Then
            act_dir = My.Computer.FileSystem.CurrentDirectory
            Process.Start(act_dir + "\GEBHARDT\proselecta2_webservice.exe")
        End If

        Dim myDrive As String = "RIEMEN"

        Dim myAtexClass As String
        myAtexClass = "ID_KEIN"

        Dim MIN_ANTR As String
        Dim MAX_ANTR As String
        ' Types 1 and 2 keep this 0 to 900 range for both passes; type 4 widens it and then steps
        ' through single values.
        MIN_ANTR = "0"  ' starting number of motors
        MAX_ANTR = "900" ' ending number of mors

        If inputvalue.exec < 0 Or inputvalue.exec > 3 Then
            Return -2
        End If

        Dim myexec As String
        Select Case inputvalue.exec
            Case 0
                myexec = "E0"
            Case 1
                myexec = "E2"
            Case 2
                myexec = "E4"
            Case Else
                myexec = "E6"
        End Select

        Dim myType As String = ""

        If (inputvalue.type = 1) Then
            myType = "ADH 00"
        End If

        If (inputvalue.type = 2) Then
            myType = "RDH 00"
        End If

        ' With an empty execution code, the loop skips its execution-code branch and uses the
        ' motor-range passes instead.
        If (inputvalue.type = 4) Then
            myType = "RLM 50"
            myDrive = "DIR_FU_FREI"
            myexec = ""
            MAX_ANTR = "9999"
        End If

        If String.IsNullOrEmpty(myType) Then
            Return -1
        End If

        ' ToString uses the current culture, so the decimal separator follows the machine's
        ' regional settings.
        myVolume = inputvalue.volume.ToString()
        myPressure = inputvalue.pressure.ToString()

        ' more out-of-the-box calculation
        SetWebserviceCalculatePolynomials(0)

        ' For type 1 with exec 0, the first pass sends E0 and the second sends L, and the loop
        ' ends once the code no longer contains E. For type 4, the passes use motor ranges 0 to
        ' 9999, then 1011 to 1011, then 1112 to 1112.
        Do
            replyLength = Blackbox(reply, orgBufnum, myDrive, myType, myexec, myAtexClass, "ID_KEIN", "20", "C", myVolume, "m3/h", "", myPressure, "PA", "A", "1,2", "kg/m^3", MIN_ANTR, MAX_ANTR, "0,9", "1,4", "0", "0", "0", "0", "0", "MM", "0", "MM", "3-400-50", "NEIN", "NEIN", "3.6", "EN")
            ' Blackbox returns the length the reply needs. Only when that exceeds orgBufnum is the
            ' buffer resized and the reply read with GetWebserviceLastResult; either way that many
            ' characters of reply are parsed.
            If replyLength > orgBufnum Then
                orgBufnum = replyLength
                reply = Space(orgBufnum + 1)
                replyLength = GetWebserviceLastResult(reply, orgBufnum) ' get results
            End If
            ' A zero or negative length skips parsing, but the loop still moves on to its next
            ' pass.
            If replyLength > 0 Then AddResultNicotra(Left(reply, replyLength))

            ' check if there is alternative choice
            If (inputvalue.type <> 4) Then
                ' After the second pass, myexec is L, T, K or K1, none of which contains E, so
                ' this ends the loop.
                If myexec.IndexOf("E") < 0 Then
                    Exit Do
                End If

                ' check for more
                orgBufnum = 1000
                Select Case inputvalue.exec
                    Case 0
                        myexec = "L"
                    Case 1
                        myexec = "T"
                    Case 2
                        myexec = "K"
                    Case Else
                        myexec = "K1"
                End Select
                Continue Do
            End If

            ' From here the length passed is 1 while reply keeps at least 1001 characters, so any
            ' reply longer than one character is fetched and parsed.
            orgBufnum = 1
            ' The checks run in this order so each pass advances to the next range: 9999 leads to
            ' 1011, 1011 leads to 1112, and 1112 ends the loop after its own pass.
            If MAX_ANTR = "1112" Then
                Exit Do
            End If

            If MAX_ANTR = "9999" Then
                MIN_ANTR = "1011"
                MAX_ANTR = "1011"
                Continue Do
            End If

            If MAX_ANTR = "1011" Then
                MIN_ANTR = "1112"
                MAX_ANTR = "1112"
            End If
        Loop

        ' Restores the setting changed before the loop.
        SetWebserviceCalculatePolynomials(1)

        ' results is Nothing only when no reply has ever been parsed, in this search or an earlier
        ' one.
        Return If(results Is Nothing, 0, results.Tables(0).Rows.Count)

    End Function

    ''' <summary>
    ''' Extracts the text from pos up to the next occurrence of c2seek.
    ''' </summary>
    Private Function ExtractString(ByVal str As String, ByRef pos As Integer, ByVal c2seek As String, ByVal start As String) As String
        ' Once pos reaches the end, this returns an empty string and leaves pos where it is. For
        ' example, with str "a;b" and c2seek ";", a call from pos 0 returns "a" and sets pos to 2.
        ' The next call finds no ";" and returns "b" with pos set to 4, and a third call returns
        ' "".
        If (pos >= str.Length()) Then
            Return ""
        End If

        ' An empty c2seek matches at pos itself, which gives an empty result and advances pos by
        ' one.
        Dim end_ As Integer = str.IndexOf(c2seek, pos)
        If end_ = -1 Then
            ' With no delimiter left, the rest of the string is returned, and both branches leave
            ' pos at Length + 1.
            If pos = 0 Then
                pos = str.Length + 1
                Return str

            End If

            end_ = str.Length
        End If

        Dim ret As String = str.Substring(pos, end_ - pos)
        pos = end_ + 1
        Return ret

    End Function

    ''' <summary>
    ''' Start background process Nicotra
    ''' </summary>
    Private Sub StartNicotra()
        ' The path depends on the working directory the process was started from, not on the
        ' folder of the program.
        Dim act_dir As String = My.Computer.FileSystem.CurrentDirectory

        If IsWebserviceRunning() <> 1 Then
            Process.Start(act_dir + "\GEBHARDT\proselecta2_webservice.exe")
        End If
    End Sub

    ''' <summary>
    ''' Runs the start check on a new thread and returns at once without joining it; SearchFan
    ''' repeats the same check before it searches.
    ''' </summary>
    Public Sub StartProcess()
        Dim oThread As New System.Threading.Thread(AddressOf Me.StartNicotra)

        oThread.Start()
    End Sub

    ''' <summary>
    '''  Parse all results strings into dataset ''RESULTS''.
    ''' </summary>
    Private Sub AddResultNicotra(ByVal result As String)

        Dim strResult As String
        Dim lineIndex As Integer
        Dim field As Integer
        Dim column As Integer

        Dim objRow As DataRow

        ' Created on the first parse with a Fan serie column plus C1 to C80, 81 string columns in
        ' all, whose names are later replaced by reply headers.
        If (IsNothing(results)) Then

            results = New DataSet()
            results.Tables.Add(New DataTable())

            Dim header As DataColumn
            header = New DataColumn()
            header.DataType = GetType(String)
            header.ColumnName = "Fan serie"
            results.Tables(0).Columns.Add(header)

            For i = 1 To 80
                header = New DataColumn()
                header.DataType = GetType(String)
                header.ColumnName = "C" & i
                results.Tables(0).Columns.Add(header)
            Next
        End If

        ' Reset on every call, so the first line of every reply renames the columns again.
        lineIndex = 0

        ' parse loop
        Dim single_record As String()
        Dim one_line As String
        Dim separators() As Char = {ControlChars.Lf}
        ' Splitting on line feed only means a carriage return before it stays at the end of the
        ' line's last field.
        single_record = result.Split(separators)
        Dim fieldStep As Integer = 1

        For Each one_line In single_record

            ' skip empty lines
            If one_line.Trim() <> "" Then

                Dim fields As String()
                Dim separator(1) As Char
                separator(0) = ControlChars.Tab
                separator(1) = ";"c
                ' Tabs and semicolons count alike, so two separators in a row give an empty field,
                ' which shifts the name/value pairing.
                fields = one_line.Split(separator) ' Split points on two separators


                column = 0

                ' create the row of the table
                objRow = results.Tables(0).NewRow()

                ' For a first line "A<tab>1;B<tab>2", the fields are A, 1, B, 2. Field 0 renames
                ' column 0 to A, field 1 stores 1 in column 0, field 2 renames column 1 to B, and
                ' field 3 stores 2 in column 1. A later line "A<tab>3;B<tab>4" is read at fields 1
                ' and 3 only, storing 3 and 4.
                For field = If(fieldStep = 1, 0, 1) To fields.Length Step fieldStep
                    ' The For bound is inclusive, so the last pass reaches fields.Length and stops
                    ' here before indexing past the array.
                    If field >= fields.Length Then
                        Exit For  ' check overflowing string
                    End If

                    strResult = fields(field)  'unit descr

                    ' lineIndex counts every line, blank ones too. If the first line is blank, no
                    ' column is renamed and later lines still read only odd fields.
                    If lineIndex = 0 And field Mod 2 = 0 Then
                        ' we are cycling the headers
                        If strResult = "BAUGROESSE" And column > 1 Then strResult = "BAUGROESSEMOTOR"
                        ' column is not advanced here, so the name at field 2k labels the column
                        ' that receives the value at field 2k+1.
                        results.Tables(0).Columns(column).ColumnName = strResult
                    Else
                        ' check that column didn't overflow

                        If (column > 80) Then
                            Exit For
                        End If

                        objRow(column) = strResult
                        column += 1
                    End If
                Next
                ' The first line is added as a row too, holding the values from its odd fields.
                results.Tables(0).Rows.Add(objRow)
            End If


            lineIndex += 1
            fieldStep = 2
        Next
    End Sub

    ''' <summary>
    ''' Sends the belt input as text in a single call and parses the reply into beltResults; the
    ''' polynomial setting is left unchanged.
    ''' </summary>
    Public Function GetTransmission(ByVal inputvalue As inputBelt) As Long

        ' increment buffer artifically
        Dim orgBufnum As Integer = 1000

        Dim replyLength As Integer
        Dim BeltArray(25) As String


        Dim reply As String = Space(orgBufnum + 1)
        ' InvariantCulture always writes a period as the decimal separator, whatever the machine
        ' locale, so 0.5 becomes "0.5".
        BeltArray(0) = inputvalue.A_MIN.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(1) = inputvalue.A_V.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(2) = inputvalue.B_V.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(3) = inputvalue.C_DYN_V.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(4) = inputvalue.C_V.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(5) = inputvalue.C_2SOLL.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(6) = inputvalue.D_M_MAX.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(7) = inputvalue.DL_V.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(8) = inputvalue.DW_V.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(9) = inputvalue.DREH_TOLERANZ.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(10) = inputvalue.EXP_P.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(11) = inputvalue.FP_MIN.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(12) = inputvalue.FQMAX.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(13) = inputvalue.G_R_V.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(14) = inputvalue.G_W_V.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(15) = inputvalue.L10_H_MIN.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(16) = inputvalue.LR_ANORD
        BeltArray(17) = inputvalue.MIN_ANTR.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(18) = inputvalue.N_V_ZUL.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(19) = inputvalue.N_V.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(20) = inputvalue.NMOT.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(21) = inputvalue.P_W_ZUL.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(22) = inputvalue.P_W.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(23) = inputvalue.PMOT.ToString(System.Globalization.CultureInfo.InvariantCulture)
        BeltArray(24) = inputvalue.WELLD.ToString(System.Globalization.CultureInfo.InvariantCulture)

        ' First we collect overall belts results
        replyLength = Flachriementrieb(reply, orgBufnum, BeltArray(0), BeltArray(1), BeltArray(2), BeltArray(3), BeltArray(4), BeltArray(5), BeltArray(6), BeltArray(7), _
                                     BeltArray(8), BeltArray(9), BeltArray(10), BeltArray(11), BeltArray(12), BeltArray(13), BeltArray(14), BeltArray(15), BeltArray(16), BeltArray(17), _
                                     BeltArray(18), BeltArray(19), BeltArray(20), BeltArray(21), BeltArray(22), BeltArray(23), BeltArray(24), inputvalue.VERSION)

        ' A reply longer than 1000 characters is read with GetWebserviceLastResult. An empty reply
        ' yields 0, leaving beltResults unchanged; otherwise the count includes rows from earlier
        ' calls.
        If replyLength > orgBufnum Then
            orgBufnum = replyLength
            reply = Space(orgBufnum + 1)
            replyLength = GetWebserviceLastResult(reply, orgBufnum) ' get results
        End If
        ' Negative lengths are treated like an empty reply.
        If replyLength > 0 Then
            AddBeltNicotra(Left(reply, replyLength))
            Return beltResults.Tables(0).Rows.Count
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    '''  Parse all belt results strings into dataset ''beltResults''.
    ''' </summary>
    Private Sub AddBeltNicotra(ByVal result As String)

        Dim strResult As String
        Dim lineIndex As Integer
        Dim field As Integer
        Dim column As Integer

        Dim objRow As DataRow

        If (IsNothing(beltResults)) Then

            ' Created on the first parse with a Belts column plus C1 to C17, 18 columns in all.
            ' The parse below follows the same name/value pairing as the fan parser, without the
            ' BAUGROESSE rename.
            beltResults = New DataSet()
            beltResults.Tables.Add(New DataTable())

            Dim header As DataColumn
            header = New DataColumn()
            header.DataType = GetType(String)
            header.ColumnName = "Belts"
            beltResults.Tables(0).Columns.Add(header)

            For i = 1 To 17
                header = New DataColumn()
                header.DataType = GetType(String)
                header.ColumnName = "C" & i
                beltResults.Tables(0).Columns.Add(header)
            Next
        End If

        ' Reset on every call, so each reply's first line gives names in its even fields and
        ' values in its odd ones, and later lines give values from odd fields only.
        lineIndex = 0

        ' parse loop
        Dim single_record As String()
        Dim one_line As String
        Dim separators() As Char = {ControlChars.Lf}
        single_record = result.Split(separators)
        Dim fieldStep As Integer = 1

        For Each one_line In single_record

            ' skip empty lines
            If one_line.Trim() <> "" Then

                Dim fields As String()
                Dim separator(1) As Char
                separator(0) = ControlChars.Tab
                separator(1) = ";"c
                fields = one_line.Split(separator) ' Split points on two separators


                column = 0

                ' create the row of the table
                objRow = beltResults.Tables(0).NewRow()

                For field = If(fieldStep = 1, 0, 1) To fields.Length Step fieldStep
                    If field >= fields.Length Then
                        Exit For  ' check overflowing string
                    End If

                    strResult = fields(field)  'unit descr

                    ' The name goes to the current column before the value at the next odd field
                    ' fills that same column.
                    If lineIndex = 0 And field Mod 2 = 0 Then
                        ' we are cycling the headers
                        beltResults.Tables(0).Columns(column).ColumnName = strResult
                    Else
                        ' check that column didn't overflow

                        If (column > 80) Then
                            Exit For
                        End If

                        objRow(column) = strResult
                        column += 1
                    End If
                Next
                ' Added even for the first line, so each reply adds one row per non-blank line.
                beltResults.Tables(0).Rows.Add(objRow)
            End If


            lineIndex += 1
            fieldStep = 2
        Next
    End Sub

End Class
