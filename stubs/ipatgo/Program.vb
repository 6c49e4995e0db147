' Stand-in for ipatgo.exe, the outside command-line tool of JRA's IPAT betting service.
' It places no bet and talks to no service: it checks the vote file that JRAKJGET writes
' (frm_Main.BetFileAndIpatgo.vb sub_IPATGO), records its bets in a ledger file beside itself, and answers the
' stat call from that ledger. JRAKJGET starts it from Vote_file and Get_Stat (frm_Main.BetFileAndIpatgo.vb)
' and only looks at the exit code and at stat.ini.
'
'   ipatgo.exe file <inet> <user> <pass> <pars> <votefile>
'   ipatgo.exe stat <inet> <user> <pass>
'
' Exit codes: 0 done; 1 wrong arguments; 2 vote file missing, unreadable or holding no bet;
' 3 a vote line of the wrong shape; 4 over the daily limit; 5 ledger or stat.ini not readable or
' writable. Every failure also writes one message on stderr.
'
' Vote line (one bet, fields separated by ",", as sub_IPATGO writes it):
'   yyyyMMdd,VENUE,race,TYPE,NORMAL,,combination,amount
'   e.g. 20240105,NAKAYAMA,11,UMAREN,NORMAL,,03-07,1200
'
' Ledger (ledger.txt beside the exe, ASCII, one line per accepted bet):
'   <day recorded yyyyMMdd>,<time recorded HHmmss>,<inet>,<the vote line as received>
'
' stat.ini (beside the exe, ASCII, CRLF) section [stat]: date=yyyyMMdd, time=HHmmss, and the
' amounts in yen as plain digits.

Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions

Public Module Program

    ' limit_vote_amount is what may still be bought today (DailyAmountLimit less today's
    ' ledger amount) and limit_vote_count how many more bets may be placed today
    ' (DailyCountLimit less today's ledger lines); a vote file that would go past either is
    ' refused whole.
    Private Const DailyAmountLimit As Long = 1000000
    Private Const DailyCountLimit As Long = 1000

    Private Const ExitOk As Integer = 0
    Private Const ExitArguments As Integer = 1
    Private Const ExitVoteFile As Integer = 2
    Private Const ExitShape As Integer = 3
    Private Const ExitLimit As Integer = 4
    Private Const ExitStore As Integer = 5

    Private Const CrLf As String = ChrW(13) & ChrW(10)

    Private ReadOnly Venues As String() = {"SAPPORO", "HAKODATE", "FUKUSHIMA", "NIIGATA", "TOKYO",
                                           "NAKAYAMA", "CHUKYO", "KYOTO", "HANSHIN", "KOKURA"}

    ' Bet type and the shape of its combination: sub_IPATGO passes the two digits of a horse
    ' number as they are, turns 4 digits into NN-NN and 6 into NN-NN-NN; the bracket quinella
    ' arrives already as a-b (frm_Main.Timer.vb).
    Private ReadOnly BetTypes As New Dictionary(Of String, String) From {
        {"TANSYO", "horse"}, {"FUKUSYO", "horse"},
        {"WAKUREN", "bracket"},
        {"UMAREN", "horse2"}, {"WIDE", "horse2"}, {"UMATAN", "horse2"},
        {"SANRENPUKU", "horse3"}, {"SANRENTAN", "horse3"}}

    Private ReadOnly Bracket As New Regex("^[1-8]-[1-8]$")
    Private ReadOnly Horses As New Regex("^[0-9]{2}(-[0-9]{2}){0,2}$")
    Private ReadOnly Race As New Regex("^([1-9]|1[0-2])$")
    Private ReadOnly Amount As New Regex("^[1-9][0-9]{0,10}00$")

    Public Function Main(ByVal args As String()) As Integer
        Try
            If args.Length = 0 Then Return Fail(ExitArguments, "usage: ipatgo file <inet> <user> <pass> <pars> <votefile> | ipatgo stat <inet> <user> <pass>")
            For Each a As String In args
                If String.IsNullOrWhiteSpace(a) Then Return Fail(ExitArguments, "an argument is empty")
            Next
            Select Case args(0).ToLowerInvariant()
                Case "file"
                    If args.Length <> 6 Then Return Fail(ExitArguments, "file needs <inet> <user> <pass> <pars> <votefile>, got " & (args.Length - 1).ToString() & " arguments")
                    Return VoteFile(args(1), args(5))
                Case "stat"
                    If args.Length <> 4 Then Return Fail(ExitArguments, "stat needs <inet> <user> <pass>, got " & (args.Length - 1).ToString() & " arguments")
                    Return WriteStat()
                Case Else
                    Return Fail(ExitArguments, "unknown mode " & args(0))
            End Select
        Catch ex As Exception
            Return Fail(ExitStore, ex.Message)
        End Try
    End Function

    Private Function Fail(ByVal code As Integer, ByVal message As String) As Integer
        Console.Error.WriteLine("ipatgo: " & message)
        Return code
    End Function

    Private ReadOnly Property HomeDir As String
        Get
            Return Path.GetDirectoryName(Path.GetFullPath(Assembly.GetExecutingAssembly().Location))
        End Get
    End Property

    Private ReadOnly Property LedgerPath As String
        Get
            Return Path.Combine(HomeDir, "ledger.txt")
        End Get
    End Property

    ' ---- file ----

    Private Function VoteFile(ByVal inet As String, ByVal votePath As String) As Integer
        Dim found As String = Locate(votePath)
        If found Is Nothing Then Return Fail(ExitVoteFile, "vote file not found: " & votePath)

        Dim text As String
        Try
            text = ShiftJis().GetString(File.ReadAllBytes(found))
        Catch ex As Exception
            Return Fail(ExitVoteFile, "vote file not readable: " & found & ": " & ex.Message)
        End Try

        Dim bets As New List(Of String)
        Dim total As Long = 0
        Dim number As Integer = 0
        For Each line As String In text.Split({CrLf, ChrW(10)}, StringSplitOptions.None)
            number += 1
            If line.Trim().Length = 0 Then Continue For
            Dim why As String = CheckLine(line)
            If why IsNot Nothing Then Return Fail(ExitShape, found & " line " & number.ToString() & ": " & why & ": " & line)
            bets.Add(line)
            total += Long.Parse(line.Substring(line.LastIndexOf(","c) + 1), CultureInfo.InvariantCulture)
        Next
        If bets.Count = 0 Then Return Fail(ExitVoteFile, "vote file holds no bet: " & found)

        Dim now As DateTime = DateTime.Now
        Dim today As String = now.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
        Dim s As Sums
        If Not ReadLedger(today, s) Then Return ExitStore
        If s.DailyAmount + total > DailyAmountLimit Then
            Return Fail(ExitLimit, "over the daily amount limit: " & s.DailyAmount.ToString() & " bought today, " & total.ToString() & " asked, limit " & DailyAmountLimit.ToString())
        End If
        If s.DailyCount + bets.Count > DailyCountLimit Then
            Return Fail(ExitLimit, "over the daily count limit: " & s.DailyCount.ToString() & " bets today, " & bets.Count.ToString() & " asked, limit " & DailyCountLimit.ToString())
        End If

        Dim stamp As String = today & "," & now.ToString("HHmmss", CultureInfo.InvariantCulture) & "," & inet.Replace(","c, "_"c) & ","
        Dim sb As New StringBuilder()
        For Each bet As String In bets
            sb.Append(stamp).Append(bet).Append(CrLf)
        Next
        Try
            File.AppendAllText(LedgerPath, sb.ToString(), Encoding.ASCII)
        Catch ex As Exception
            Return Fail(ExitStore, "ledger not writable: " & LedgerPath & ": " & ex.Message)
        End Try
        Return ExitOk
    End Function

    ' The program builds the path as <folder>\IPATGO<date><race>.txt (frm_Main.Timer.vb). On Mono a
    ' backslash that still reaches here is read as a separator. But Mono's Process.Start splits
    ' the unquoted argument string shell-style and drops the backslash, so "<folder>IPATGO..."
    ' arrives: then the file is looked for where the program wrote it on Linux (a file named
    ' "<last folder>\IPATGO..." beside that folder), then inside the folder.
    Private Function Locate(ByVal p As String) As String
        If File.Exists(p) Then Return p
        If Path.DirectorySeparatorChar = "\"c Then Return Nothing
        Dim q As String = p.Replace("\"c, Path.DirectorySeparatorChar)
        If File.Exists(q) Then Return q
        Dim i As Integer = p.LastIndexOf("IPATGO", StringComparison.Ordinal)
        If i > 0 AndAlso p(i - 1) <> Path.DirectorySeparatorChar AndAlso p(i - 1) <> "\"c Then
            For Each sep As String In {"\", Path.DirectorySeparatorChar.ToString()}
                q = p.Substring(0, i) & sep & p.Substring(i)
                If File.Exists(q) Then Return q
            Next
        End If
        Return Nothing
    End Function

    Private Function ShiftJis() As Encoding
        Try
            Return Encoding.GetEncoding("Shift_JIS")
        Catch ex As Exception
            ' A valid vote line is ASCII only; without Shift_JIS other bytes become "?" and fail.
            Return Encoding.ASCII
        End Try
    End Function

    ' Nothing when the line has the shape sub_IPATGO writes, else the reason.
    Private Function CheckLine(ByVal line As String) As String
        Dim f As String() = line.Split(","c)
        If f.Length <> 8 Then Return "expected 8 fields, found " & f.Length.ToString()
        Dim d As DateTime
        If f(0).Length <> 8 OrElse Not DateTime.TryParseExact(f(0), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
            Return "date is not yyyyMMdd"
        End If
        If Array.IndexOf(Venues, f(1)) < 0 Then Return "unknown venue '" & f(1) & "'"
        If Not Race.IsMatch(f(2)) Then Return "race is not 1 to 12"
        Dim kind As String = Nothing
        If Not BetTypes.TryGetValue(f(3), kind) Then Return "unknown bet type '" & f(3) & "'"
        If f(4) <> "NORMAL" Then Return "method is not NORMAL"
        If f(5) <> "" Then Return "field 6 is not empty"
        Dim why As String = CheckCombination(kind, f(6))
        If why IsNot Nothing Then Return why
        If Not Amount.IsMatch(f(7)) Then Return "amount is not a positive multiple of 100 yen"
        Return Nothing
    End Function

    Private Function CheckCombination(ByVal kind As String, ByVal c As String) As String
        If kind = "bracket" Then
            If Bracket.IsMatch(c) Then Return Nothing
            Return "bracket combination is not a-b with brackets 1 to 8"
        End If
        Dim want As Integer = If(kind = "horse", 1, If(kind = "horse2", 2, 3))
        If Not Horses.IsMatch(c) Then Return "combination is not two-digit horse numbers joined by '-'"
        Dim parts As String() = c.Split("-"c)
        If parts.Length <> want Then Return "combination needs " & want.ToString() & " horse number(s)"
        Dim seen As New HashSet(Of Integer)
        For Each p As String In parts
            Dim n As Integer = Integer.Parse(p, CultureInfo.InvariantCulture)
            If n < 1 OrElse n > 18 Then Return "horse number " & p & " is not 01 to 18"
            If Not seen.Add(n) Then Return "horse number " & p & " repeated"
        Next
        Return Nothing
    End Function

    ' ---- ledger sums ----

    Private Structure Sums
        Public TotalAmount As Long
        Public DailyAmount As Long
        Public DailyCount As Long
    End Structure

    Private Function ReadLedger(ByVal today As String, ByRef s As Sums) As Boolean
        s = New Sums()
        If Not File.Exists(LedgerPath) Then Return True
        Dim number As Integer = 0
        For Each line As String In File.ReadAllLines(LedgerPath, Encoding.ASCII)
            number += 1
            If line.Trim().Length = 0 Then Continue For
            Dim f As String() = line.Split(","c)
            Dim amt As Long
            If f.Length < 4 OrElse f(0).Length <> 8 OrElse
               Not Long.TryParse(f(f.Length - 1), NumberStyles.None, CultureInfo.InvariantCulture, amt) Then
                Fail(ExitStore, "ledger line " & number.ToString() & " unreadable: " & LedgerPath)
                Return False
            End If
            s.TotalAmount += amt
            If f(0) = today Then
                s.DailyAmount += amt
                s.DailyCount += 1
            End If
        Next
        Return True
    End Function

    ' ---- stat ----

    Private Function WriteStat() As Integer
        Dim now As DateTime = DateTime.Now
        Dim today As String = now.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
        Dim s As Sums
        If Not ReadLedger(today, s) Then Return ExitStore
        Dim sb As New StringBuilder()
        sb.Append("[stat]").Append(CrLf)
        sb.Append("date=").Append(today).Append(CrLf)
        sb.Append("time=").Append(now.ToString("HHmmss", CultureInfo.InvariantCulture)).Append(CrLf)
        sb.Append("total_vote_amount=").Append(s.TotalAmount.ToString(CultureInfo.InvariantCulture)).Append(CrLf)
        sb.Append("total_repayment=0").Append(CrLf)
        sb.Append("daily_vote_amount=").Append(s.DailyAmount.ToString(CultureInfo.InvariantCulture)).Append(CrLf)
        sb.Append("daily_repayment=0").Append(CrLf)
        sb.Append("limit_vote_amount=").Append(Math.Max(0L, DailyAmountLimit - s.DailyAmount).ToString(CultureInfo.InvariantCulture)).Append(CrLf)
        sb.Append("limit_vote_count=").Append(Math.Max(0L, DailyCountLimit - s.DailyCount).ToString(CultureInfo.InvariantCulture)).Append(CrLf)
        Dim statPath As String = Path.Combine(HomeDir, "stat.ini")
        Try
            File.WriteAllText(statPath, sb.ToString(), Encoding.ASCII)
        Catch ex As Exception
            Return Fail(ExitStore, "stat.ini not writable: " & statPath & ": " & ex.Message)
        End Try
        Return ExitOk
    End Function

End Module
