''' <summary>
''' Runs three arithmetic word problems, one after another, inside one click handler. Each problem
''' is about a merchant: from the items sold, the total revenue and the total profit, the student
''' finds the unit cost. All problem data sits in one flat string list; the handler shows the text
''' and a three-line schema, then `domande` asks a fixed series of questions through
''' `ControllaRisposta`. `ControllaRisposta` keeps the score and error counts and the demo/help
''' flags in shared form fields across calls. The offsets `giri` and `problema` must advance
''' together so that each problem reads its own slice of data.
''' </summary>
Public Class Form1


    ''' <summary>
    ''' Each problem takes 20 entries, read at offset giri (0, 20, 40): 0-8 are the schema lines,
    ''' 9-11 are the answers z, y and x, 12 is the expression, 13-15 are the operand pairs, and
    ''' 16-19 are the divisors and totals. Entries 63-65 hold the operator answers ":", ":" and "-";
    ''' entries 60-62 are their names.
    ''' </summary>
    Dim paroleProblema1 As List(Of String) = New List(Of String) From {"x   EURO SPESA UNITARIA", "y   EURO RICAVO UNITARIO", "z   EURO GUADAGNO UNITARIO",
                                                                        "y    EURO RICAVO / MAGLIA ", "350    EURO RICAVO", "10   MAGLIE",
                                                                        "z   EURO GUADAGNO / MAGLIA", "250    EURO GUADAGNO", "10  MAGLIE",
                                                                        "25", "35", "10",
                                                                        "x=(350:10)-(250:10)", "250 e 10", "350 e 10", "35 e 25", "10", "250", "10", "350",
                                                                        "x   EURO SPESA UNITARIA", "y   EURO RICAVO UNITARIO", "z   EURO GUADAGNO UNITARIO",
                                                                        "y   EURO RICAVO / FELPA", "400   EURO  RICAVO  ", "10  FELPE",
                                                                 "z   EURO  GUADAGNO / FELPA", "200   EURO  GUADAGNO", "10  FELPE",
                                                                        "20", "40", "20",
                                                                        "x=(400:10)-(200:10)", "200 e 10", "400 e 10", "40  e 20", "10", "200", "10", "400",
                                                                        "x   EURO SPESA UNITARIA", "y   EURO RICAVO UNITARIO", "z   EURO GUADAGNO UNITARIO",
                                                                        "y   EURO RICAVO / BORSA", "1000   EURO RICAVO", "10  BORSE",
                                                                        "z   EURO GUADAGNO / BORSA", "300   EURO GUADAGNO", "10   BORSE",
                                                                        "30", "100", "70",
                                                                        "x=(1000:10)-(300:10)", "10 e 300", "10 e 1000", "100 e 30", "10", "300", "10", "1000",
                                                                        "DIVISIONE", "DIVISIONE", "SOTTRAZIONE", ":", ":", "-"}

    Dim domandaProblema As String = " spesa unitaria?"
    Dim questoProb As String
    Dim DATIPRO As String

    ''' <summary>
    ''' These three lists are indexed by problema (0 to 2), not by giri, so each needs exactly one
    ''' entry per problem.
    ''' </summary>
    Dim parolaICS As List(Of String) = New List(Of String) From {"EURO SPESA UNITARIA ", "EURO SPESA UNITARIA", "EURO SPESA UNITARIA"}

    Dim parolaiPSILOn As List(Of String) = New List(Of String) From {"EURO RICAVO / MAGLIA", "EURO RICAVO / FELPA", "EURO RICAVO / BORSA"}

    Dim parolaZETA As List(Of String) = New List(Of String) From {"EURO GUADAGNO / MAGLIA", "EURO GUADAGNO / FELPA", "EURO GUADAGNO / BORSA"}
    Dim unicosCHEMI As String, NUMZ As String
    Dim testopro As String
    Dim problema As Integer = 0
    Dim completo As String
    ''' <summary>
    ''' This is the offset into paroleProblema1 for the current problem, and it grows by 20 per
    ''' problem. If it drifts out of step with problema, the questions and the answers come from
    ''' different problems.
    ''' </summary>
    Dim giri As Integer = 0
    Dim testoProblema As String
    Dim NumLista As Integer
    Dim NONSCRIVO As String

    Dim parolaUno As String = paroleProblema1(0)
    Dim parolaDue As String = paroleProblema1(1)
    Dim parolaTre As String = paroleProblema1(2)

    Dim parolaQua As String = paroleProblema1(3)
    Dim parolaCin As String = paroleProblema1(4)
    Dim parolaSEI As String = paroleProblema1(5)

    Dim parolaSETTE As String = paroleProblema1(6)
    Dim parolaOTTO As String = paroleProblema1(7)
    Dim parolaNOVE As String = paroleProblema1(8)

    Dim parolaAssegnata As String = parolaCin
    Dim parolaChiave As String = " "

    Dim POSIZIONEdiy As String = "lab1"


    Dim NARCISIVA As Integer

    Dim problemUno, problemDue, problemTre, problemQUa As String
    Dim comunicazione As String


    Dim parolaSEGNO1 As String = "PER"
    Dim parolaSEGNO2 As String = "più"
    Dim OPERAZIONE1 As String = "MOLTIPLICAZIONE"
    Dim OPERAZIONE2 As String = "ADDIZIONE"

    Dim saltaDomande As String = "vero"
    Dim inversoSegno1 As String = ":"
    Dim inversoSegno2 As String = "-"
    Dim SEGNOuGUALE As String = "="
    Dim giusto3, giusto, giusto2 As String
    Dim AIUTO As Integer
    Dim assegno As Integer
    Dim PUNTI As Integer

    Dim risposta As String, NumeroEstratto2 As Integer, NumeroEstratto As Integer
    Dim NumeroEstratto3 As Integer, numy As Integer, numx As Integer
    Dim quesito As String
    Dim NomeUtente As Integer
    Dim ERRORE As Integer, ERRORElocale As Integer, dom As Integer
    Dim numLab1, numLab3, numLab5, numLab9, numLab11, numLab13 As Integer

    Dim prova As Integer = 0
    Dim numProblema As String = "PROBLEMA NUMERO 1"
    Dim titolo As String = "DOMANDA FINALE DEL PROBLEMA: "
    Dim OPERAZIONI As String = " In questo problema ci sono una "

    ''' <summary>
    ''' web is set to 1 on load and becomes 0 only when the student answers "NO". It forces demo
    ''' behaviour in ControllaRisposta.
    ''' </summary>
    Private oraInizio As Integer
    Private oraFine As Integer
    Private oraDiff As Integer
    Private web As Integer
    Private problemi As Integer = 0

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' web is hard-set to 1, so the branches below always hide Button1 and Label9, start in
        ' demo mode (prova = 1), and show the demo notice on Button2.
        web = 1

        If web = 0 Then Button2.Visible = False
        If web = 1 Then Button1.Visible = False : Label9.Visible = False : prova = 1
        If web = 1 Then Button2.Text = " QUESTO SOFTWARE E' IN FORMA" & vbCrLf & " DEMO " & vbCrLf &
            "PER AVERE IL SW INTERATTIVO CONTATTARE" & vbCrLf & " MARIO ESEMPIO" & vbCrLf &
            "contatti@esempio.example" & vbCrLf & "IN QUESTA FORMA E' COMUNQUE " & vbCrLf &
            "ESPLORABILE" & vbCrLf & "E ANCHE UTILIZZABILE NELLA LEZIONE" & vbCrLf & "CON LIM O PROIETTORE"

        Label9.Text = "Caro Mario," & vbCrLf & " sono Luca, oggi mi sono molto divertito perché i problemi " & vbCrLf & " a 3 OPERAZIONI  sono intriganti, " & vbCrLf & "  mi sono un po' annoiato nel lavoro successivo " & vbCrLf & " perché i dati li dava il computer. " & vbCrLf & "La battaglia navale è stata divertentissima. Grazie" & vbCrLf & "(classe V elementare)"


    End Sub

    ''' <summary>
    ''' The Do loop never exits on its own. Each pass is one full problem, and the application ends
    ''' through End after the third problem or when the student answers "C".
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Do
            Label9.Visible = False
            Label2.Visible = True
            questoProb = "Problema n. " & problema + 1

            ' For the first problem (giri = 0), this reads entry 5 "10 MAGLIE", entry 19 "350" as
            ' revenue and entry 17 "250" as profit.
            testopro = "Il commerciante  ha venduto " & paroleProblema1(5 + giri) & " ricavando in tutto " & paroleProblema1(19 + giri) & " euro. " & vbCrLf &
                                " Ha  avuto " & paroleProblema1(17 + giri) & " euro di guadagno totale. " & vbCrLf & "Numero euro di " & domandaProblema

            ' The data block lists quantity and profit, then revenue, then the unknown x line. The
            ' indices follow the 20-entry layout.
            DATIPRO = "                      DATI DEL PROBLEMA" & vbCrLf &
                        (paroleProblema1(8 + giri) & vbCrLf & paroleProblema1(7 + giri)) _
            + "  totale" & vbCrLf & (paroleProblema1(4 + giri)) + "  totale" & vbCrLf & (paroleProblema1(0 + giri))
            Label2.Text = questoProb & vbCrLf & vbCrLf & testopro & vbCrLf & DATIPRO


            Label3.Visible = False

            Button1.Visible = False
            MsgBox("LEGGI IL TESTO DEL PROBLEMA", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            Label2.Visible = False
            lbSchema2.Visible = True
            lbSchema1.Visible = True
            lbSchema3.Visible = True
            ' Each schema label shows one unknown with its inputs: x/y/z, then y with its revenue
            ' and quantity, then z with its profit and quantity. domande later rewrites these
            ' labels with the numbers found.
            lbSchema1.Text = paroleProblema1(0 + giri) + vbCrLf + paroleProblema1(1 + giri) + vbCrLf + paroleProblema1(2 + giri)
            lbSchema2.Text = paroleProblema1(3 + giri) + vbCrLf + paroleProblema1(4 + giri) + vbCrLf + paroleProblema1(5 + giri)
            lbSchema3.Text = paroleProblema1(6 + giri) + vbCrLf + paroleProblema1(7 + giri) + vbCrLf + paroleProblema1(8 + giri)

            ' This snapshot is taken before domande runs, so the final summary shows the schema
            ' without the computed numbers.
            unicosCHEMI = vbCrLf + vbCrLf + lbSchema1.Text + vbCrLf + vbCrLf + lbSchema2.Text + vbCrLf + vbCrLf + lbSchema3.Text

            Label3.Visible = True
            Label7.Visible = True

            Label6.Visible = True
            Button1.Visible = False

            ' problema has not been incremented yet, so this reads the current problem's entry.
            Label3.Text = titolo + vbCrLf + "NUMERO  DI  " + parolaICS(problema) + "?"

            domande()

            ' problema is incremented only after all questions are answered, which moves to the
            ' next entry of parolaICS, parolaiPSILOn and parolaZETA.
            problema = problema + 1

            MsgBox("fine del problema")
            Label3.Visible = False

            pulisci()
            Label3.Visible = False
            Label2.Visible = False : Label1.Visible = False : Label4.Visible = False

            Label8.Visible = True
            ' Label2 is reused here only as a text source, even though it is hidden.
            Label8.Text = Label2.Text
            With Label8
                .Text = .Text + "                               ESPRESSIONE " + paroleProblema1(12 + giri) + vbCrLf + " PERCORSO DEL RAGIONAMENTO RISOLUTIVO" + unicosCHEMI
            End With

            ' This InputBox only pauses for the student; the value stored in risposta is not
            ' checked here.
            risposta = InputBox("Ecco il PROBLEMA COMPLETO " & vbCrLf & " ALTRO PROBLEMA CLICCA", , "NON SCRIVERE",
                                Left + Width / 3 + 250, Top + 400)

            ' problema reaches 3 after the third problem, and End stops the application.
            If problema > 2 Then
                Label8.Visible = False : Label9.Visible = True
                MsgBox("FINE DEL LAVORO: ARRIVEDERCI ")
                End
            End If

            Label3.Visible = True : Label1.Visible = True : Label2.Visible = True : Label4.Visible = False

            Label8.Visible = False
            giri = giri + 20
        Loop

    End Sub

    ''' <summary>
    ''' Asks a fixed sequence of eleven questions. Before each ControllaRisposta call it sets giusto
    ''' to the expected answer and quesito to the prompt, and after some answers it writes the
    ''' solved value into a schema label. For the first problem the order is: ":" for 250 and 10,
    ''' ":" for 350 and 10, 25, 35, z = 25, y = 35, "-" for 35 and 25, x = 10, then the expression
    ''' twice.
    ''' </summary>
    Sub domande()

        giusto = paroleProblema1(63)
        quesito = "operazione con " & paroleProblema1(13 + giri) & vbCrLf & "(+ - x : ) ?"
        ControllaRisposta()

        giusto = paroleProblema1(64)
        quesito = "operazione con " & paroleProblema1(14 + giri) & vbCrLf & "(+ - x : ) ? "
        ControllaRisposta()

        ' Entry 9 is profit divided by quantity. For example, 250:10 gives "25", 200:10 gives "20"
        ' and 300:10 gives "30".
        giusto = paroleProblema1(9 + giri)
        quesito = "risultato di " & paroleProblema1(17 + giri) & paroleProblema1(63) & paroleProblema1(16 + giri)
        ControllaRisposta()

        ' The z line of the schema now shows the value just found.
        lbSchema3.Text = paroleProblema1(9 + giri) + "  " + paroleProblema1(6 + giri) + vbCrLf + paroleProblema1(7 + giri) + vbCrLf + paroleProblema1(8 + giri)

        giusto = paroleProblema1(10 + giri)
        quesito = "risultato di " & paroleProblema1(19 + giri) & paroleProblema1(64) & paroleProblema1(18 + giri)
        ControllaRisposta()

        ' giusto still holds entry 10, the unit revenue found by the previous question.
        lbSchema2.Text = giusto + "  " + paroleProblema1(3 + giri) + vbCrLf + paroleProblema1(4 + giri) + vbCrLf + paroleProblema1(5 + giri)

        giusto = paroleProblema1(9 + giri)
        ' NUMZ keeps z for the schema rewrites below, because giusto is overwritten by the next
        ' questions.
        NUMZ = giusto
        quesito = "NUMERO DI  " & parolaZETA(problema)
        ControllaRisposta()

        lbSchema1.Text = paroleProblema1(0 + giri) + vbCrLf + paroleProblema1(1 + giri) + vbCrLf + paroleProblema1(9 + giri) + "  " + paroleProblema1(2 + giri)

        giusto = paroleProblema1(10 + giri)
        ' CInt needs entry 10 to be numeric text; the next question asks for this same value again
        ' as y.
        numy = CInt(giusto)
        quesito = "NUMERO DI  " & parolaiPSILOn(problema)
        ControllaRisposta()

        lbSchema1.Text = paroleProblema1(0 + giri) + vbCrLf + paroleProblema1(10 + giri) + "  " + paroleProblema1(1 + giri) + vbCrLf + NUMZ + "  " + paroleProblema1(2 + giri)


        ' Entry 65 is "-": the unit cost is unit revenue minus unit profit, for example 35 - 25.
        giusto = paroleProblema1(65)
        quesito = "operazione con " & paroleProblema1(15 + giri) & vbCrLf & "(+ - x : ) ? "
        ControllaRisposta()

        giusto = paroleProblema1(11 + giri)
        ' For example, x = 35 - 25 = 10 for the first problem, or 100 - 30 = 70 for the third.
        numx = CInt(giusto)
        quesito = "NUMERO DI  " & parolaICS(problema)
        ControllaRisposta()

        lbSchema1.Text = numx & "    " + paroleProblema1(0 + giri) + vbCrLf + paroleProblema1(10 + giri) + "  " + paroleProblema1(1 + giri) + vbCrLf + NUMZ + "  " + paroleProblema1(2 + giri)



        'le ultime rispostefinali


        giusto = paroleProblema1(12 + giri)
        ' The answer must match the expression, which ControllaRisposta upper-cases, so a
        ' lowercase "x=(350:10)-(250:10)" is accepted.
        quesito = "copia l'espressione   " & vbCrLf & paroleProblema1(12 + giri)
        ControllaRisposta()

        giusto = paroleProblema1(12 + giri)
        quesito = "GIUSTO ! Prova a" & vbCrLf & "riscrivere l'espressione"
        ControllaRisposta()

    End Sub

    ''' <summary>
    ''' Shows one question and reads answers until it returns. It returns on a correct answer, in
    ''' demo mode, or after the third consecutive wrong answer. Retries jump back to label 120 to
    ''' read again, or to label 110 to redraw and read again; both labels come after the dom
    ''' increment, so retries do not count as new questions.
    ''' </summary>
    Private Sub ControllaRisposta()
100:    Label7.BackColor = Color.Azure
        Label4.Visible = False
        Label1.Visible = True
        Label6.Visible = True
        Label7.Visible = True

        Label6.Text = " PUNTI " & PUNTI & "     ERRORI N. " & ERRORE
        Label5.Visible = False
        dom = dom + 1

        ' Both giusto and the reply are upper-cased, so the comparison ignores case.
        giusto = giusto.ToUpper
110:    Label1.Text = "DOMANDE N. " & dom
        ' In demo or help mode, Label5 shows the expected answer.
        If prova = 1 Then Label5.Text = " MODALITA' DEMO:" & vbCrLf & " RISPOSTA GIUSTA" & vbCrLf & " -->" & giusto & vbCrLf & " Leggi e batti invio o clic"
        If AIUTO = 1 Then Label5.Text = " MODALITA' AIUTO: RISPOSTA GIUSTA --> " & giusto & vbCrLf & "COPIA LA RISPOSTA      ERRORI N. " & ERRORE

        quesito = quesito.ToUpper


        If NONSCRIVO = 1 Then Label5.Visible = False

        If assegno = 1 Then Label7.Text = " batti solo invio "

        ' The later If statements overwrite this text in order, so the last mode that applies
        ' (web) decides what Label7 shows.
        Label7.Text = " Per modalità DEMO scrivi 'PROVA'" & vbCrLf &
            " per aiuto scrivi 'AIUTO' " & vbCrLf & "Ecco la domanda: " & vbCrLf & vbCrLf & quesito.ToUpper & vbCrLf & vbCrLf & "PER USCIRE SCRIVI C"

        If prova = 1 Then Label7.Text = " Per USCIRE dalla DEMO scrivi 'N'" & vbCrLf &
                "Ecco la domanda: " & vbCrLf &
                vbCrLf & quesito.ToUpper & vbCrLf & vbCrLf & "PER USCIRE SCRIVI C"

        If AIUTO = 1 Then Label7.Text = " Per USCIRE da AIUTO scrivi 'N'" & vbCrLf &
            "Ecco la domanda: " & vbCrLf &
            (quesito.ToUpper + vbCrLf) + "la risposta giusta è --> " + giusto & vbCrLf & "PER USCIRE SCRIVI C"

        If web = 1 Then
            Label7.BackColor = Color.AliceBlue : Label7.Text = " DEMO: CLICCA PER CONTINUARE " & vbCrLf & "Ecco la domanda: " & vbCrLf &
                (vbCrLf + quesito.ToUpper + vbCrLf) + vbCrLf + "Ecco la risposta: " & vbCrLf & giusto & vbCrLf & "PER USCIRE SCRIVI C"
            ' While web is 1, every redraw sets prova back to 1, so demo mode cannot be left with
            ' "N" or "AIUTO" alone.
            prova = 1 : Label6.Visible = False
        End If

120:    risposta = InputBox(" ECCO LA DOMANDA -->" & vbCrLf & vbCrLf &
 quesito & vbCrLf & vbCrLf & "SCRIVI  C  PER USCIRE", "domanda n. " & dom, "Scrivi qui", Left + Width / 3 + 250, Top + 400)

        ' The reply is upper-cased, so "c" exits and "prova" switches modes just like the
        ' uppercase forms.
        risposta = risposta.ToUpper

        ' From this point, any runtime error jumps back to label 110 and redraws the question.
        On Error GoTo 110
        ' An empty reply, including a cancelled InputBox, asks again without counting an error.
        If risposta = "" Then GoTo 120
        ' End stops the whole application, not just this question.
        If risposta = "C" Then End
        If risposta = "PROVA" Then prova = 1 : AIUTO = 0 : Label5.Visible = True

        If risposta = "N" Then prova = 0 : AIUTO = 0 : parolaChiave = "" : GoTo 110
        If risposta = "AIUTO" Then AIUTO = 1 : prova = 0 : GoTo 110

        ' "NO" clears web as well, so after the redraw the answers are actually scored.
        If risposta = "NO" Then prova = 0 : AIUTO = 0 : parolaChiave = "" : web = 0 : GoTo 110

        ' In demo mode any other reply moves on with no points and no error.
        If prova = 1 Then Exit Sub
        If risposta = giusto Or risposta = giusto2 Or risposta = giusto3 Then
            Dim TTT As Integer
            For TTT = 1 To 15000
            Next
            ' Help mode scores only 2 points.
            If AIUTO = 1 Then PUNTI = PUNTI + 2 : ERRORElocale = 0 : Exit Sub

            ERRORElocale = 0
            PUNTI = PUNTI + 10

            Label7.Visible = False
            Exit Sub
        Else
            ' Each wrong reply costs 10 points and adds to both the total and the per-question
            ' error counters.
            ERRORE = ERRORE + 1
            PUNTI = PUNTI - 10
            ERRORElocale = ERRORElocale + 1
            Label4.BackColor = Color.Azure
            Label6.Text = " PUNTI " & PUNTI & "     ERRORI N. " & ERRORE
            Label4.Text = "Riprova"
            Label4.Visible = True
            Label7.BackColor = Color.Red
            With Label7
                .Text = .Text + vbCrLf + "TUA RISPOSTA NON VALIDA -->  " & risposta & vbCrLf + "Prova ancora."
                ' From the second consecutive miss on, Label7 is replaced with the correct answer
                ' beside the reply.
                If ERRORElocale > 1 Then .Text = "No, prova ancora. ERRORI " & ERRORE & vbCrLf + " giusto " + vbCrLf & giusto & vbCrLf & " TUA RISPOSTA " & vbCrLf & risposta
            End With
            ' A third consecutive miss costs another 10 points, for 40 lost in all, and the
            ' sequence moves on to the next question.
            If ERRORElocale > 2 Then PUNTI = PUNTI - 10 : ERRORElocale = 0 : Exit Sub
            ' Label 120 comes after the redraw, so the message built above stays visible while the
            ' student tries again.
            GoTo 120
        End If
    End Sub


    ''' <summary>
    ''' Hides the schema and the question labels between problems, and keeps Button1 hidden so the
    ''' running loop is not started again.
    ''' </summary>
    Sub pulisci()
        lbSchema1.Visible = False : lbSchema2.Visible = False : lbSchema3.Visible = False
        Label4.Visible = False : Label5.Visible = False : Label7.Visible = False : Label6.Visible = False
        Button1.Visible = False
    End Sub

    Private Sub btnEsco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsco.Click
        End
    End Sub

    ''' <summary>
    ''' Hides the demo notice and shows Button1, which starts the problem loop.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Label4.Visible = False
        Button2.Visible = False
        Label9.Visible = True
        Button1.Visible = True

    End Sub


End Class
