''' <summary>
''' The jobs of ../shared/JOBS.md, each run by Driver in a child process, since Button1_Click ends
''' only through End.
''' </summary>
Public Class JobTests
    ''' <summary>
    ''' Run with no replies makes Driver close Form1 right after the notice; being Lazy, that child
    ''' process runs once and its output is shared by OpensInDemo and
    ''' NoticeGivesWayToLetterAndStart.
    ''' </summary>
    Shared ReadOnly Opened As New Lazy(Of String)(Function() Run())
    ''' <summary>
    ''' Thirty-three "ok" replies match the 33 InputBoxes the whole demo asks, so Driver never runs
    ''' out of replies (which would exit with code 2) and the run can end with EXIT 0.
    ''' </summary>
    Shared ReadOnly WholeDemo As New Lazy(Of String)(Function() Run(Enumerable.Repeat("ok", 33).ToArray()))

    ''' <summary>What Driver printed with these replies, then "EXIT" and its exit code.</summary>
    Shared Function Run(ParamArray replies As String()) As String
        ' Arguments are the Driver assembly's file path, taken from its CodeBase URI, followed by
        ' every reply, each wrapped in double quotes so that an empty reply or one with spaces
        ' still reaches Driver as a single argument.
        Dim start As New Diagnostics.ProcessStartInfo("mono", String.Join(" ", {New Uri(GetType(Driver).Assembly.CodeBase).LocalPath}.Concat(replies).Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using child = Diagnostics.Process.Start(start)
            ' Both streams are drained asynchronously before waiting, so the child cannot stall on
            ' a full output pipe while this process waits for it to exit.
            Dim output = child.StandardOutput.ReadToEndAsync()
            Dim errors = child.StandardError.ReadToEndAsync()
            ' After 30 seconds the child is killed, then awaited again so that ExitCode can be
            ' read.
            If Not child.WaitForExit(30000) Then child.Kill() : child.WaitForExit()
            ' Standard error goes after standard output, so "EXIT n" is always the last text and
            ' EndsWith checks can test for it.
            Return output.Result & errors.Result & "EXIT " & child.ExitCode
        End Using
    End Function

    ''' <summary>What Driver printed at each InputBox, in order.</summary>
    Shared Function Questions(output As String) As String()
        ' Driver starts every snapshot with "== ", so each piece is one snapshot; those starting
        ' with ASK are InputBoxes, and asked(0) is the first one.
        Return output.Split({"== "}, StringSplitOptions.None).Where(Function(b) b.StartsWith("ASK")).ToArray()
    End Function

    <Fact>
    Sub OpensInDemo()
        ' Piece 0 is the empty text before the first "== ", so piece 1 is the OPEN snapshot.
        Dim open = Opened.Value.Split({"== "}, StringSplitOptions.None)(1)
        Assert.StartsWith("OPEN PROGETTO RHODA **** PROBLEMI A TRE OPERAZIONI N 1", open)
        Assert.Contains("Button2 [Control]:  QUESTO SOFTWARE E' IN FORMA /  DEMO ", open)
        ' Snapshot prints only visible controls, so missing names mean Button1 and Label9 are
        ' hidden at start.
        Assert.DoesNotContain("Button1", open)
        Assert.DoesNotContain("Label9", open)
    End Sub

    <Fact>
    Sub NoticeGivesWayToLetterAndStart()
        ' Piece 2 is the NOTICE snapshot, taken after Button2 was clicked.
        Dim notice = Opened.Value.Split({"== "}, StringSplitOptions.None)(2)
        Assert.DoesNotContain("Button2", notice)
        Assert.Contains("Label9 [Control]: Caro Mario,", notice)
        Assert.Contains("Button1 [Control]:              PROGETTO RHODA", notice)
        Assert.EndsWith("EXIT 0", Opened.Value)
    End Sub

    <Fact>
    Sub WorksTheThreeProblemsAndEnds()
        Dim output = WholeDemo.Value
        ' Every piece after the first starts with one MsgBox; keeping only its first line leaves
        ' the message text plus " [icon]" when the box shows one.
        Dim messages = output.Split({"== MSG "}, StringSplitOptions.None).Skip(1).Select(Function(m) m.Split(ChrW(10))(0)).ToArray()
        Assert.Equal({"LEGGI IL TESTO DEL PROBLEMA [icon]", "fine del problema", "LEGGI IL TESTO DEL PROBLEMA [icon]", "fine del problema",
                      "LEGGI IL TESTO DEL PROBLEMA [icon]", "fine del problema", "FINE DEL LAVORO: ARRIVEDERCI "}, messages)
        Assert.Contains("Label2 [Control]: Problema n. 3 /  / Il commerciante  ha venduto 10  BORSE ricavando in tutto 1000 euro.", output)
        Dim asked = Questions(output)
        ' Each problem takes 11 InputBoxes, so indices 0 to 10 belong to problem 1 and 22 to 32 to
        ' problem 3.
        Assert.Equal(33, asked.Length)
        Assert.Contains("Label3 [Control]: DOMANDA FINALE DEL PROBLEMA:  / NUMERO  DI  EURO SPESA UNITARIA?", asked(22))
        Assert.Contains("domanda n. 22:  ECCO LA DOMANDA --> /  / OPERAZIONE CON 10 E 1000 /", asked(23))
        Assert.Contains("lbSchema1 [Snow]: 70    x   EURO SPESA UNITARIA / 100  y   EURO RICAVO UNITARIO / 30  z   EURO GUADAGNO UNITARIO", asked(31))
        Assert.Contains("Label8 [Control]: Problema n. 3 /", asked(32))
        Assert.Contains("ESPRESSIONE x=(1000:10)-(300:10) /  PERCORSO DEL RAGIONAMENTO RISOLUTIVO /  / x   EURO SPESA UNITARIA /", asked(32))
        ' The text after the last MSG shows Form1 with the letter again.
        Assert.Contains("Label9 [Control]: Caro Mario,", output.Substring(output.LastIndexOf("== MSG")))
        Assert.EndsWith("EXIT 0", output)
    End Sub

    <Fact>
    Sub AsksTheTenStepsInOrderAndFillsTheSchemas()
        Dim asked = Questions(WholeDemo.Value)
        ' Part 2 of the " / "-joined label text is the question line of each of problem 1's first
        ' ten steps.
        Dim steps = asked.Take(10).Select(Function(a) a.Split({" / "}, StringSplitOptions.None)(2)).ToArray()
        Assert.Equal({"OPERAZIONE CON 250 E 10", "OPERAZIONE CON 350 E 10", "RISULTATO DI 250:10", "RISULTATO DI 350:10",
                      "NUMERO DI  EURO GUADAGNO", "NUMERO DI  EURO RICAVO", "OPERAZIONE CON 35 E 25", "NUMERO DI  EURO SPESA UNITARIA ",
                      "COPIA L'ESPRESSIONE   ", "GIUSTO ! PROVA A"}, steps)
        ' Comparing asked(2) through asked(8) shows the schema labels gaining a number after each
        ' answered step.
        Assert.Contains("lbSchema1 [Snow]: x   EURO SPESA UNITARIA / y   EURO RICAVO UNITARIO / z   EURO GUADAGNO UNITARIO", asked(2))
        Assert.Contains("lbSchema3 [MistyRose]: 25  z   EURO GUADAGNO / MAGLIA / 250    EURO GUADAGNO", asked(3))
        Assert.Contains("lbSchema2 [MistyRose]: 35  y    EURO RICAVO / MAGLIA  / 350    EURO RICAVO", asked(4))
        Assert.Contains("lbSchema1 [Snow]: x   EURO SPESA UNITARIA / y   EURO RICAVO UNITARIO / 25  z   EURO GUADAGNO UNITARIO", asked(5))
        Assert.Contains("lbSchema1 [Snow]: x   EURO SPESA UNITARIA / 35  y   EURO RICAVO UNITARIO / 25  z", asked(6))
        Assert.Contains("lbSchema1 [Snow]: 10    x   EURO SPESA UNITARIA / 35  y   EURO RICAVO UNITARIO / 25  z", asked(8))
        Assert.Contains("Label8 [Control]: Problema n. 1 /  / Il commerciante  ha venduto 10   MAGLIE ricavando in tutto 350 euro.", asked(10))
        Assert.Contains("ESPRESSIONE x=(350:10)-(250:10) /  PERCORSO DEL RAGIONAMENTO RISOLUTIVO /  / x   EURO SPESA UNITARIA / y", asked(10))
    End Sub

    <Fact>
    Sub ScoresAnswersIgnoringCase()
        ' The first ":" is right and raises PUNTI to 10. The empty reply and Cancel leave ERRORI
        ' at 0 by asked(4), while "-", "+" and "x" are wrong. The seven right replies from "25" to
        ' the expression then take PUNTI from -30 to 40, 10 each.
        Dim output = Run("NO", ":", "", "<cancel>", "-", "+", "x", "25", "35", "25", "35", "-", "10", "x=(350:10)-(250:10)", "C")
        Dim asked = Questions(output)
        Assert.Contains(":  Per modalità DEMO scrivi 'PROVA'", asked(1))
        Assert.Contains("Label6 [Control]:  PUNTI 10     ERRORI N. 0", asked(4))
        Assert.Contains("Label1 [Control]: DOMANDE N. 2", asked(4))
        Assert.Contains("Label4 [Azure]: Riprova", asked(5))
        Assert.Contains("Label6 [Control]:  PUNTI 0     ERRORI N. 1", asked(5))
        Assert.Contains("Label7 [Red]:", asked(5))
        Assert.Contains("TUA RISPOSTA NON VALIDA -->  -", asked(5))
        Assert.Contains("Label7 [Red]: No, prova ancora. ERRORI 2 /  giusto  / : /  TUA RISPOSTA  / +", asked(6))
        Assert.Contains("domanda n. 3:", asked(7))
        Assert.Contains("Label6 [Control]:  PUNTI -30     ERRORI N. 3", asked(7))
        Assert.Contains("Label6 [Control]:  PUNTI 40     ERRORI N. 3", asked(14))
        Assert.Contains("Label1 [Control]: DOMANDE N. 10", asked(14))
        ' Fifteen asks match the fifteen replies; the last one, "C", ends the run.
        Assert.Equal(15, asked.Length)
        Assert.EndsWith("EXIT 0", output)
    End Sub

    <Fact>
    Sub DemoModesMoveOnWithoutScore()
        ' In demo mode even "wrong" and "zz" move on to the next question, and PUNTI and ERRORI
        ' stay at 0.
        Dim asked = Questions(Run("N", "wrong", "NO", "PROVA", "zz", "N", "C"))
        Assert.Contains("Label7 [AliceBlue]:  DEMO: CLICCA PER CONTINUARE  / Ecco la domanda:  /  / OPERAZIONE CON 250 E 10 / (+ - X : ) ? /  / Ecco la risposta:  / : /", asked(1))
        Assert.Contains("domanda n. 2:", asked(2))
        Assert.Contains(":  Per modalità DEMO scrivi 'PROVA'", asked(3))
        Assert.Contains(":  Per USCIRE dalla DEMO scrivi 'N'", asked(4))
        Assert.Contains("domanda n. 3:", asked(4))
        Assert.Contains("domanda n. 4:", asked(5))
        Assert.Contains(":  Per modalità DEMO scrivi 'PROVA'", asked(6))
        Assert.Contains("Label6 [Control]:  PUNTI 0     ERRORI N. 0", asked(6))
    End Sub

    <Fact>
    Sub HelpShowsTheAnswerAndScoresTwo()
        ' The answer given after AIUTO scores 2. The next right ":" adds 10, giving 12 at
        ' asked(5).
        Dim asked = Questions(Run("NO", "AIUTO", ":", "N", ":", "C"))
        Assert.Contains(":  Per USCIRE da AIUTO scrivi 'N' / Ecco la domanda:  / OPERAZIONE CON 250 E 10 / (+ - X : ) ? / la risposta giusta è --> :", asked(2))
        Assert.Contains("Label6 [Control]:  PUNTI 2     ERRORI N. 0", asked(3))
        Assert.Contains(":  Per modalità DEMO scrivi 'PROVA'", asked(4))
        Assert.Contains("Label6 [Control]:  PUNTI 12     ERRORI N. 0", asked(5))
    End Sub

    <Fact>
    Sub CEndsTheProgramAtOnce()
        ' "C" at question 2 ends with EXIT 0 even though questions remain unanswered.
        Dim output = Run("ok", "C")
        Assert.Contains("domanda n. 2:", Questions(output).Last())
        Assert.EndsWith("EXIT 0", output)
    End Sub
End Class
