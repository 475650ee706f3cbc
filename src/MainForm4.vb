''' <summary>
''' A dialog that packs a stock of rectangular piece types into sections and records the order of
''' the placements. Load copies each type's count, two sides and kind into parallel 1-based arrays.
''' The first Shown or Activated event then calls pnSection over and over, updating the progress
''' labels between sections, while KeyDown lets Escape ask to stop. Each section places a base piece
''' through pnSpec and up to four more through pnSpec2, and each of these fills the strip beside its
''' base with pnFit, which stacks further pieces above each strip piece through pnOrder or pnOrder2.
''' All of them share the stock counts, the running sum RA, the largest leftover RC and the sequence
''' PndOrder with its end index PoCnt.
''' </summary>
Friend Class MainForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the first Activated or Shown run so that later activations return at once; nothing in
    ''' this class clears it.
    ''' </summary>
    Friend IsFinished As Boolean

    Private bcaWork As String
    Private bch_Rstdate As String
    Private bch_REPID As String
    Private bch_Item As String
    Private bch_LotNo As String
    Private Ba_FORM As String
    Private bch_LotSize As Integer
    Private bMarkM As String
    Private Marks() As String

    Private BSize As Single

    Private BLength As Single
    Private MSBSegment As String
    Private BPndSize As Single
    Private BPndLength As Single
    Private BPndClass As Integer

    Private BPndUnit As String
    Private BLineLead As Integer
    Private BLineNumF As Single
    Private BPndDist() As Single
    Private PndAng() As Single
    Private fPndName() As String
    ''' <summary>
    ''' Parallel arrays indexed by piece type from 1, with element 0 unused: stock left, first side,
    ''' second side and kind.
    ''' </summary>
    Private fPNCnt() As Integer
    Private fPfE1() As Integer
    Private fPfE2() As Integer
    ''' <summary>
    ''' Kind 0 adds the first side / 10 to RA, kinds 1 and 2 add the area / 100, and any other kind
    ''' adds nothing.
    ''' </summary>
    Private fPKind() As Integer
    ''' <summary>
    ''' Index of the last PndOrder entry written; every placer increments it before writing and
    ''' stops once it passes 3000.
    ''' </summary>
    Private PoCnt As Integer
    ''' <summary>
    ''' Placement sequence from index 1: a base piece as its type index, a strip piece as J or -J, a
    ''' stacked piece as ±(J+LayerOffset), and 0 after each stage of a section. A negative sign
    ''' means turned against the section's base piece.
    ''' </summary>
    Private PndOrder(3000) As Integer
    Private PndRows() As GridCalculator.GridRow
    Private LotBase As Long = 12038

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Activated, AddressOf FormLOTSplit_Activated
        AddHandler Me.Load, AddressOf FormLOTSplit_Load
    End Sub

    ''' <summary>
    ''' Reads the filtered table the opener has just written. Each row is one piece type, 1-based:
    ''' the count from Count, the two sides from Value and Value2 and the kind from Flag.
    ''' </summary>
    Private Sub FormLOTSplit_Load(ByVal sender As Object, ByVal e As EventArgs)
        Dim RowCnt As Integer
        Dim J As Integer
        GridCalculator.FilterTableFileIO(0, RowCnt, PndRows, Nothing)
        ' The arrays are sized from RowCnt, so they hold RowCnt+1 elements and element 0 stays
        ' zero.
        ReDim fPNCnt(RowCnt)
        ReDim fPfE1(RowCnt)
        ReDim fPfE2(RowCnt)
        ReDim fPKind(RowCnt)
        For J = 1 To RowCnt
            fPNCnt(J) = PndRows(J).Count
            ' CInt turns the sides into Integers, since all fitting below works in Integer.
            fPfE1(J) = CInt(PndRows(J).Value)
            fPfE2(J) = CInt(PndRows(J).Value2)
            fPKind(J) = PndRows(J).Flag
        Next
        ' PoCnt restarts so that PndOrder is filled from index 1.
        PoCnt = 0
    End Sub

    ''' <summary>
    ''' Runs the fit once. Each section is the largest first side by the largest second side of the
    ''' types with stock, so the first of them always fits unturned and every section places at
    ''' least one piece. Sections are filled through pnSection until no piece is left, PndOrder is
    ''' full or StopRequested asks to stop; JobRunning is set meanwhile. Shown runs it too, because
    ''' Mono raises Activated only through a window manager; IsFinished keeps it to one run.
    ''' </summary>
    Private Sub FormLOTSplit_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Dim X As Integer, JS As Integer, JE As Integer
        Dim RA As Single, RC As Single
        Dim Bp As String = ""
        Dim Mode As Integer = 1
        Dim LenA As Integer, LenB As Integer
        Dim SpecCnt As Integer
        Dim Sections As Integer
        Dim Total As Integer, LeftCnt As Integer
        Dim J As Integer

        ' Set before the run, because the Escape question activates the dialog again meanwhile.
        If IsFinished Then
            Exit Sub
        End If
        IsFinished = True
        ' SpecCnt is the upper bound of the arrays, which is RowCnt from Load.
        SpecCnt = UBound(fPNCnt)
        ' LenA and LenB are taken only once here, so every section keeps this size even after the
        ' largest types run out. Example: types 40x20 and 30x50 with stock give a 40x50 section.
        For J = 1 To SpecCnt
            If fPNCnt(J) > 0 Then
                LenA = Math.Max(LenA, fPfE1(J))
                LenB = Math.Max(LenB, fPfE2(J))
            End If
        Next
        ' Progress is measured in pieces placed out of the stock at the start.
        Total = PiecesLeft()
        LeftCnt = Total
        ProgressBar1.Maximum = Total
        GridCalculator.StopRequested = False
        GridCalculator.JobRunning = True
        Do
            ' Before each section the labels show pieces placed, sections done and the running RA.
            ProgressBar1.Value = Total - LeftCnt
            Label2.Text = CStr(Total - LeftCnt)
            Label5.Text = CStr(Sections)
            Label8.Text = CStr(RA)
            ' Lets Escape in, which may set StopRequested.
            Application.DoEvents()
            ' PoCnt >= 3000 stops the run once PndOrder is full; the placers themselves never
            ' write past index 3000.
            If LeftCnt = 0 Or PoCnt >= 3000 Or GridCalculator.StopRequested Then
                Exit Do
            End If
            ' Mode is passed five times ByRef as the same variable, so every stage runs in mode 1:
            ' unturned start and direction 1. X, JS, JE, RA and RC carry over between sections, so
            ' RA totals the whole run.
            Call pnSection(X, JS, JE, RA, RC, Bp, Mode, Mode, Mode, Mode, Mode, LenA, LenB, SpecCnt)
            ' Stock is counted again after each section because the placers decrement fPNCnt
            ' directly.
            LeftCnt = PiecesLeft()
            Sections = Sections + 1
        Loop
        GridCalculator.JobRunning = False
    End Sub

    ''' <summary>
    ''' The pieces still in stock: the sum of the positive counts, as pnSpec takes them.
    ''' </summary>
    Private Function PiecesLeft() As Integer
        Dim J As Integer
        PiecesLeft = 0
        For J = 1 To UBound(fPNCnt)
            If fPNCnt(J) > 0 Then
                PiecesLeft = PiecesLeft + fPNCnt(J)
            End If
        Next
    End Function

    Private Sub FormLOTSplit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Dim Answer As DialogResult
        If e.KeyCode = Keys.Escape Then

            ' While a run is active Escape asks first; when no run is active it closes the form at
            ' once.
            If GridCalculator.JobRunning Then
                Answer = MessageBox.Show(StringTable.TextAt1552Len38(), StringTable.TextAt1132Len18(), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                ' Yes leaves the dialog open: it sets StopRequested and clears JobRunning, so the
                ' next Escape closes the form. No keeps the change in progress.
                If Answer = DialogResult.Yes Then
                    GridCalculator.StopRequested = True
                    GridCalculator.JobRunning = False
                    Label11.Visible = True
                    Label11.Text = StringTable.doj()
                    Label11.ForeColor = Color.Red
                End If
            Else
                Me.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets X to a fit code for a Z1 by Z2 piece in column Y, chosen by GridCalculator.A_Sel: 1 if
    ''' it fits the bf_Len by Case4 area, 0 if it fits a free slot of that column, -1 if the column
    ''' has positive slots but none fits, and 2 if it has none. Any other A_Sel gives 0.
    ''' </summary>
    Private Sub datPfit_ASE(ByRef X As Integer, ByRef Y As Integer, ByRef Z1 As Single, ByRef Z2 As Single, ByRef S1 As Single(,), ByRef S2 As Single(,), ByRef DC As Integer(,), ByRef reL As Single, ByRef tha As Single, ByRef newP As String, ByVal bf_Len As Single, ByRef Case4 As Single)
        Dim C As Integer
        Dim X1 As Integer
        Dim Assies As Single
        Dim Assies2 As Single
        Select Case GridCalculator.A_Sel
            Case 0
                C = 2
                ' The turned placement is tried only when newP equals the TextAt13458Len4 string.
                If Z1 <= bf_Len And Z2 <= Case4 Then
                    C = 1
                ElseIf newP = StringTable.TextAt13458Len4() Then
                    If Z1 <= Case4 And Z2 <= bf_Len Then
                        C = 1
                    End If
                End If
                If C = 2 Then
                    ' DC(0, Y) holds the number of slots in column Y. A slot counts only when its
                    ' DC entry is positive, and its sides are S1 and S2 less reL.
                    For X1 = 1 To DC(0, Y)
                        If DC(X1, Y) > 0 Then
                            C = -1
                            Assies = S1(X1, Y) - reL
                            Assies2 = S2(X1, Y) - reL
                            If Z1 <= Assies And Z2 <= Assies2 Then
                                C = 0
                            ElseIf newP = StringTable.TextAt13458Len4() Then
                                If Z1 <= Assies2 And Z2 <= Assies Then
                                    C = 0
                                End If
                            End If
                            If C = 0 Then
                                Exit For
                            End If
                        End If
                    Next
                End If
            Case 1
                C = 2
                ' This mode checks only Z1 against bf_Len, and checks each slot as a square whose
                ' side is S1 less reL.
                If Z1 <= bf_Len Then
                    C = 1
                End If
                If C = 2 Then
                    For X1 = 1 To DC(0, Y)
                        If DC(X1, Y) > 0 Then
                            C = -1
                            Assies = S1(X1, Y) - reL
                            If Z1 <= Assies And Z2 <= Assies Then
                                C = 0
                                Exit For
                            End If
                        End If
                    Next
                End If
        End Select
        X = C

    End Sub

    ''' <summary>
    ''' Fills one section in up to five stages, each made of a base piece and its strip. X ends at 0
    ''' when the run stops after the first stage; otherwise it is 1 plus one for each later stage
    ''' that placed a piece.
    ''' </summary>
    Private Sub pnSection(ByRef X As Integer, ByRef JS As Integer, ByRef JE As Integer, ByRef RA As Single, ByRef RC As Single, ByRef Bp As String, _
                          ByRef mod1 As Integer, ByRef mod2 As Integer, ByRef mod3 As Integer, ByRef mod4 As Integer, ByRef mod5 As Integer, _
                          ByRef LenA As Integer, ByRef LenB As Integer, ByRef SpecCnt As Integer)
        Dim pS As Integer
        Dim PoSave As Integer
        Dim pDir As Integer
        Dim Y1 As Integer, Z1 As Integer
        Dim Y2 As Integer, Z2 As Integer
        Dim Y3 As Integer, Z3 As Integer
        Dim Y4 As Integer, Z4 As Integer
        Dim Y5 As Integer, Z5 As Integer

        X = 0
        ' Modes 1 and 2 keep the section's sides as given and count as unturned (pS = 1); other
        ' modes swap the sides and start turned. Modes 1 and 3 give direction 1, and the rest give
        ' -1.
        Select Case mod1
            Case 1, 2
                Y1 = LenA
                Z1 = LenB
                pS = 1
            Case Else
                Y1 = LenB
                Z1 = LenA
                pS = -1
        End Select
        Select Case mod1
            Case 1, 3
                pDir = 1
            Case Else
                pDir = -1
        End Select
        Call pnSpec(mod1, Y1, Z1, Bp, pS, pDir, SpecCnt, RA, RC, JS, JE)
        ' A zero closes each stage in PndOrder, and it is written only while PoCnt stays within
        ' 3000.
        PoCnt = PoCnt + 1
        If PoCnt > 3000 Then
            Exit Sub
        End If
        PndOrder(PoCnt) = 0
        ' PoCnt = 1 here means the very first stage of the run placed nothing, so the section ends
        ' with only its separator.
        If PoCnt = 1 Then
            Exit Sub
        End If
        X = 1

        ' Each later stage takes what the previous one left, JS by JE. Modes 3 and up swap these
        ' and flip pS, so pS records how often the section has been turned. Example: two stages in
        ' mode 3 take pS from 1 to -1 and back to 1.
        Select Case mod2
            Case 1, 2
                Y2 = JS
                Z2 = JE
                pS = pS
            Case Else
                Y2 = JE
                Z2 = JS
                pS = pS * -1
        End Select
        Select Case mod2
            Case 1, 3
                pDir = 1
            Case Else
                pDir = -1
        End Select
        PoSave = PoCnt
        Call pnSpec2(mod2, Y2, Z2, Bp, pS, pDir, SpecCnt, RA, RC, JS, JE)
        ' PoCnt moves only if pnSpec2 recorded a piece, so this comparison counts the stages that
        ' placed something.
        If PoSave <> PoCnt Then
            X = X + 1
        End If
        PoCnt = PoCnt + 1
        If PoCnt > 3000 Then
            Exit Sub
        End If
        PndOrder(PoCnt) = 0

        Select Case mod3
            Case 1, 2
                Y3 = JS
                Z3 = JE
                pS = pS
            Case Else
                Y3 = JE
                Z3 = JS
                pS = pS * -1
        End Select
        Select Case mod3
            Case 1, 3
                pDir = 1
            Case Else
                pDir = -1
        End Select
        PoSave = PoCnt
        Call pnSpec2(mod3, Y3, Z3, Bp, pS, pDir, SpecCnt, RA, RC, JS, JE)
        If PoSave <> PoCnt Then
            X = X + 1
        End If
        PoCnt = PoCnt + 1
        If PoCnt > 3000 Then
            Exit Sub
        End If
        PndOrder(PoCnt) = 0

        Select Case mod4
            Case 1, 2
                Y4 = JS
                Z4 = JE
                pS = pS
            Case Else
                Y4 = JE
                Z4 = JS
                pS = pS * -1
        End Select
        Select Case mod4
            Case 1, 3
                pDir = 1
            Case Else
                pDir = -1
        End Select
        PoSave = PoCnt
        Call pnSpec2(mod4, Y4, Z4, Bp, pS, pDir, SpecCnt, RA, RC, JS, JE)
        If PoSave <> PoCnt Then
            X = X + 1
        End If
        PoCnt = PoCnt + 1
        If PoCnt > 3000 Then
            Exit Sub
        End If
        PndOrder(PoCnt) = 0

        Select Case mod5
            Case 1, 2
                Y5 = JS
                Z5 = JE
                pS = pS
            Case Else
                Y5 = JE
                Z5 = JS
                pS = pS * -1
        End Select
        Select Case mod5
            Case 1, 3
                pDir = 1
            Case Else
                pDir = -1
        End Select
        PoSave = PoCnt
        Call pnSpec2(mod5, Y5, Z5, Bp, pS, pDir, SpecCnt, RA, RC, JS, JE)
        If PoSave <> PoCnt Then
            X = X + 1
        End If
        PoCnt = PoCnt + 1
        If PoCnt > 3000 Then
            Exit Sub
        End If
        PndOrder(PoCnt) = 0

    End Sub

    ''' <summary>
    ''' Places the base piece of the first stage: the first type with stock, laid with its first
    ''' side along Y in modes 1 and 3, or turned in the others. JS and JE return the rest of the
    ''' section past that piece, and the strip beside it goes to pnFit.
    ''' </summary>
    Private Sub pnSpec(ByRef modP As Integer, ByRef Y As Integer, ByRef Z As Integer, ByRef r As String, _
                       ByRef Turn As Integer, ByRef Direction As Integer, ByRef SpecCnt As Integer, _
                       ByRef RA As Single, ByRef RC As Single, ByRef JS As Integer, ByRef JE As Integer)
        Dim fIc As Integer
        Dim W1 As Integer
        Dim W2 As Integer
        Dim Count As Integer

        JS = Y
        JE = Z
        Count = 1
        ' When r equals the DecodeTextAt308Len2 string, a stage runs only if Turn (the accumulated
        ' turn) equals Direction. For the first stage that lets only modes 1 and 4
        ' through.
        If r = StringTable.DecodeTextAt308Len2() And Not (Turn = Direction) Then
            Exit Sub
        End If

        ' Only the first type with stock left is tried. If it does not fit, the section gets no
        ' base piece, whereas pnSpec2 keeps scanning. fPNCnt(1) is read once even when SpecCnt
        ' is below 1.
        Do
            If fPNCnt(Count) > 0 Then
                Exit Do
            End If
            Count = Count + 1
        Loop Until Count > SpecCnt
        If Count > SpecCnt Then
            Exit Sub
        End If

        If modP = 1 Or modP = 3 Then
            If Y < fPfE1(Count) Or Z < fPfE2(Count) Then
                Exit Sub
            End If
            ' Example: Y = 100, Z = 50 and a 40 by 20 type give JS = 100 and JE = 30 for the next
            ' stage, and a strip 60 long and 20 high beside the base piece.
            JS = Y
            JE = Z - fPfE2(Count)
            PoCnt = PoCnt + 1
            If PoCnt > 3000 Then
                Exit Sub
            End If
            PndOrder(PoCnt) = Count
            Select Case fPKind(Count)
                Case 0
                    ' RA grows by the first side / 10 for kind 0 and by the area / 100 for kinds 1
                    ' and 2.
                    RA = RA + fPfE1(Count) / 10.0F
                Case 1, 2
                    RA = RA + (fPfE1(Count) * fPfE2(Count)) / 100.0F
            End Select
            fPNCnt(Count) = fPNCnt(Count) - 1
            W1 = Y - fPfE1(Count)
            W2 = fPfE2(Count)
            fIc = 1
            ' pnFit takes W1 ByRef and shortens it for each strip piece, so after the call W1 by
            ' W2 is the strip area left unfilled.
            Call pnFit(RA, Count, W1, W2, fIc, r, SpecCnt)
        Else
            If Y < fPfE2(Count) Or Z < fPfE1(Count) Then
                Exit Sub
            End If
            JS = Y
            JE = Z - fPfE1(Count)
            PoCnt = PoCnt + 1
            If PoCnt > 3000 Then
                Exit Sub
            End If
            PndOrder(PoCnt) = Count
            Select Case fPKind(Count)
                Case 0
                    RA = RA + fPfE1(Count) / 10.0F
                Case 1, 2
                    RA = RA + (fPfE1(Count) * fPfE2(Count)) / 100.0F
            End Select
            fPNCnt(Count) = fPNCnt(Count) - 1
            W1 = Y - fPfE2(Count)
            W2 = fPfE1(Count)
            fIc = 2
            Call pnFit(RA, Count, W1, W2, fIc, r, SpecCnt)
        End If
        ' RC keeps the largest unfilled strip area seen. This line is reached only after a base
        ' piece is placed, so an early exit leaves RC as it was.
        If CSng(W1) * CSng(W2) > RC Then
            RC = CSng(W1) * CSng(W2)
        End If

    End Sub

    ''' <summary>
    ''' Fills the strip beside a base piece, Z long and U high, starting at the base's type s and
    ''' going upward. Each type is placed again while stock lasts and it fits, and then the next
    ''' type is tried. fIc 1 means the base lay unturned and 2 means it lay turned. pS records a
    ''' piece as 1 when it lies like the base and -1 when it is turned against it.
    ''' </summary>
    Private Sub pnFit(ByRef Y As Single, ByRef s As Integer, ByRef Z As Integer, ByRef U As Integer, ByRef fIc As Integer, ByRef RS As String, ByRef SpecCnt As Integer)
        Dim ZC As Integer
        Dim UC As Integer
        Dim nZ As Integer
        Dim pS As Integer
        Dim J As Integer
        Dim cCase3 As Integer
        Dim cCase3a As Integer
        Dim cCase4 As Integer
        Dim cCase4a As Integer

        J = s
        Do
            If fPNCnt(J) = 0 Then GoTo l1
            If fIc = 1 Then
                If (Z >= fPfE1(J) And U >= fPfE2(J)) Or (Z >= fPfE2(J) And U >= fPfE1(J)) Then
                Else
                    ' When neither orientation fits, the next type is tried if both sides of the
                    ' strip still have space; a strip with zero length or height ends the fit.
                    If Not (Z = 0 Or U = 0) Then GoTo l1
                    Exit Sub
                End If
                cCase3 = Z - fPfE1(J)
                cCase4 = U - fPfE2(J)
                cCase3a = Z - fPfE2(J)
                cCase4a = U - fPfE1(J)
                ' With RS equal to the DecodeTextAt308Len2 string, only the base's orientation is
                ' allowed.
                If RS = StringTable.DecodeTextAt308Len2() Then
                    If Not (cCase3 >= 0 And cCase4 >= 0) Then GoTo l1
                    pS = 1
                ElseIf cCase3 < cCase3a Then
                    pS = -1
                Else
                    pS = 1
                End If
                ' If the preferred orientation does not fit, the other one is tried before moving
                ' to the next type.
                If pS > 0 Then
                    If Not (Z >= fPfE1(J) And U >= fPfE2(J)) Then
                        pS = -1
                        If Not (Z >= fPfE2(J) And U >= fPfE1(J)) Then GoTo l1
                    End If
                Else
                    If Not (Z >= fPfE2(J) And U >= fPfE1(J)) Then
                        pS = 1
                        If Not (Z >= fPfE1(J) And U >= fPfE2(J)) Then GoTo l1
                    End If
                End If
                fPNCnt(J) = fPNCnt(J) - 1

                ' ZC is the length the piece takes along the strip and UC the height left above
                ' it; together they bound the column that pnOrder2 fills.
                If pS > 0 Then
                    Z = Z - fPfE1(J)
                    ZC = fPfE1(J)
                    UC = U - fPfE2(J)
                End If

                If pS < 0 Then
                    Z = Z - fPfE2(J)
                    ZC = fPfE2(J)
                    UC = U - fPfE1(J)
                End If
                PoCnt = PoCnt + 1
                If PoCnt > 3000 Then
                    Exit Sub
                End If
                PndOrder(PoCnt) = J * pS
                Select Case fPKind(J)
                    Case 0
                        Y = Y + fPfE1(J) / 10.0F
                    Case 1, 2
                        Y = Y + (fPfE1(J) * fPfE2(J)) / 100.0F
                End Select
                ' J goes in ByRef; pnOrder2 moves it while scanning and then puts it back, so this
                ' loop carries on with the same type.
                Call pnOrder2(Y, J, nZ, SpecCnt, ZC, UC, RS)
            Else
                If (Z >= fPfE1(J) And U >= fPfE2(J)) Or (Z >= fPfE2(J) And U >= fPfE1(J)) Then
                Else
                    If Not (Z = 0 Or U = 0) Then GoTo l1
                    Exit Sub
                End If
                cCase3 = Z - fPfE1(J)
                cCase4 = U - fPfE2(J)
                cCase3a = Z - fPfE2(J)
                cCase4a = U - fPfE1(J)
                ' In a turned section the base has its first side along the height, so the checks
                ' swap the sides. cCase3 >= cCase3a means the first side is no longer than the
                ' second, so laying it along the strip uses less length.
                If RS = StringTable.DecodeTextAt308Len2() Then
                    If Not (cCase3a >= 0 And cCase4a >= 0) Then GoTo l1
                    pS = 1
                ElseIf cCase3 >= cCase3a Then
                    pS = -1
                Else
                    pS = 1
                End If
                If pS > 0 Then
                    If Not (Z >= fPfE2(J) And U >= fPfE1(J)) Then
                        pS = -1
                        If Not (Z >= fPfE1(J) And U >= fPfE2(J)) Then GoTo l1
                    End If
                Else
                    If Not (Z >= fPfE1(J) And U >= fPfE2(J)) Then
                        pS = 1
                        If Not (Z >= fPfE2(J) And U >= fPfE1(J)) Then GoTo l1
                    End If
                End If
                fPNCnt(J) = fPNCnt(J) - 1

                If pS > 0 Then
                    Z = Z - fPfE2(J)
                    ZC = fPfE2(J)
                    UC = U - fPfE1(J)
                End If

                If pS < 0 Then
                    Z = Z - fPfE1(J)
                    ZC = fPfE1(J)
                    UC = U - fPfE2(J)
                End If
                PoCnt = PoCnt + 1
                If PoCnt > 3000 Then
                    Exit Sub
                End If
                PndOrder(PoCnt) = J * pS
                Select Case fPKind(J)
                    Case 0
                        Y = Y + fPfE1(J) / 10.0F
                    Case 1, 2
                        Y = Y + (fPfE1(J) * fPfE2(J)) / 100.0F
                End Select
                Call pnOrder(Y, J, nZ, SpecCnt, ZC, UC, RS)
            End If
            ' Continue Do retries the same J, so a type is used until its stock or the space runs
            ' out.
            Continue Do
l1:
            J = J + 1
            If J > SpecCnt Then
                Exit Sub
            End If
        Loop

    End Sub

    Private Sub pnOrder(ByRef Y As Single, ByRef j As Integer, ByRef SavedJ As Integer, ByRef SpecCnt As Integer, ByRef U As Integer, ByRef I As Integer, ByRef S As String)
        Dim pS As Integer
        Dim cCase3 As Integer
        Dim cCase3a As Integer
        Dim cCase4 As Integer
        Dim cCase4a As Integer

        ' SavedJ keeps the caller's index so that j can be put back after the loop and pnFit
        ' resumes at the same J.
        SavedJ = j
        ' With no height left, nothing is stacked.
        If I = 0 Then
            Exit Sub
        End If
        j = j
        Do
            If fPNCnt(j) = 0 Then GoTo l2

            cCase3a = I - fPfE2(j)
            cCase4a = U - fPfE1(j)
            cCase3 = I - fPfE1(j)
            cCase4 = U - fPfE2(j)

            If S = StringTable.DecodeTextAt308Len2() Then
                If Not (cCase3 >= 0 And cCase4 >= 0) Then GoTo l2
                pS = 1
            ElseIf cCase3 < cCase3a Then
                pS = -1
            Else
                pS = 1
            End If
            If pS > 0 Then
                If Not (I >= fPfE1(j) And U >= fPfE2(j)) Then
                    pS = -1
                    If Not (U >= fPfE1(j) And I >= fPfE2(j)) Then GoTo l2
                End If
            Else
                If Not (U >= fPfE1(j) And I >= fPfE2(j)) Then
                    pS = 1
                    If Not (I >= fPfE1(j) And U >= fPfE2(j)) Then GoTo l2
                End If
            End If
            fPNCnt(j) = fPNCnt(j) - 1

            If pS > 0 Then
                I = I - fPfE1(j)
            Else
                I = I - fPfE2(j)
            End If
            PoCnt = PoCnt + 1
            If PoCnt > 3000 Then
                Exit Sub
            End If
            ' Pieces stacked in the column above a strip piece are stored offset by LayerOffset.
            ' Telling them apart from strip entries (J*pS) needs LayerOffset to be larger than every
            ' type index.
            PndOrder(PoCnt) = (j + GridCalculator.LayerOffset) * pS
            Select Case fPKind(j)
                Case 0
                    Y = Y + fPfE1(j) / 10.0F
                Case 1, 2
                    Y = Y + (fPfE1(j) * fPfE2(j)) / 100.0F
            End Select
            Continue Do
l2:
            j = j + 1
            If j > SpecCnt Then
                Exit Do
            End If
        Loop
        j = SavedJ
    End Sub

    Private Sub pnOrder2(ByRef Y As Single, ByRef j As Integer, ByRef SavedJ As Integer, ByRef SpecCnt As Integer, ByRef U As Integer, ByRef I As Integer, ByRef S As String)
        Dim pS As Integer
        Dim cCase3 As Integer
        Dim cCase3a As Integer
        Dim cCase4 As Integer
        Dim cCase4a As Integer

        SavedJ = j
        ' With I = 0 the loop is skipped and j is left as it came.
        If I <> 0 Then
            j = j
            Do
                If fPNCnt(j) = 0 Then GoTo l2

                cCase3a = I - fPfE2(j)
                cCase4a = U - fPfE1(j)
                cCase3 = I - fPfE1(j)
                cCase4 = U - fPfE2(j)

                If S = StringTable.DecodeTextAt308Len2() Then
                    If Not (cCase3a >= 0 And cCase4a >= 0) Then GoTo l2
                    pS = 1
                ElseIf cCase3a < cCase3 Then
                    pS = -1
                Else
                    pS = 1
                End If
                If pS > 0 Then
                    If Not (U >= fPfE1(j) And I >= fPfE2(j)) Then
                        pS = -1
                        If Not (U >= fPfE2(j) And I >= fPfE1(j)) Then GoTo l2
                    End If
                Else
                    If Not (U >= fPfE2(j) And I >= fPfE1(j)) Then
                        pS = 1
                        If Not (U >= fPfE1(j) And I >= fPfE2(j)) Then GoTo l2
                    End If
                End If
                fPNCnt(j) = fPNCnt(j) - 1

                If pS > 0 Then
                    I = I - fPfE2(j)
                Else
                    I = I - fPfE1(j)
                End If
                PoCnt = PoCnt + 1
                If PoCnt > 3000 Then
                    Exit Sub
                End If
                PndOrder(PoCnt) = (j + GridCalculator.LayerOffset) * pS
                Select Case fPKind(j)
                    Case 0
                        Y = Y + fPfE1(j) / 10.0F
                    Case 1, 2
                        Y = Y + (fPfE1(j) * fPfE2(j)) / 100.0F
                End Select
                Continue Do
l2:
                j = j + 1
                If j > SpecCnt Then
                    Exit Do
                End If
            Loop
        End If
        j = SavedJ
    End Sub

    ''' <summary>
    ''' Places the base piece of a later stage in the Y by Z area the previous stage left. Unlike
    ''' pnSpec, it scans past types that do not fit and takes the first one that does, then fills
    ''' the strip beside it with pnFit. An area with a zero side ends the stage at once.
    ''' </summary>
    Private Sub pnSpec2(ByRef modP As Integer, ByRef Y As Integer, ByRef Z As Integer, ByRef r As String, _
                        ByRef Turn As Integer, ByRef Direction As Integer, ByRef SpecCnt As Integer, _
                        ByRef RA As Single, ByRef RC As Single, ByRef JS As Integer, ByRef JE As Integer)
        Dim W1 As Integer
        Dim W2 As Integer
        Dim fIc As Integer
        Dim Count As Integer

        ' JS and JE start as the whole area, so a stage that places nothing passes the area
        ' unchanged to the next stage.
        JS = Y
        JE = Z
        If JS = 0 Or JE = 0 Then
            Exit Sub
        End If
        Count = 1
        If r = StringTable.DecodeTextAt308Len2() And Not (Turn = Direction) Then
            Exit Sub
        End If

        Do
            If fPNCnt(Count) > 0 Then
                If modP = 1 Or modP = 3 Then
                    If Not (Y < fPfE1(Count) Or Z < fPfE2(Count)) Then
                        JS = Y
                        JE = Z - fPfE2(Count)
                        PoCnt = PoCnt + 1
                        If PoCnt > 3000 Then
                            Exit Sub
                        End If
                        PndOrder(PoCnt) = Count
                        Select Case fPKind(Count)
                            Case 0
                                RA = RA + fPfE1(Count) / 10.0F
                            Case 1, 2
                                RA = RA + (fPfE1(Count) * fPfE2(Count)) / 100.0F
                        End Select
                        fPNCnt(Count) = fPNCnt(Count) - 1
                        W1 = Y - fPfE1(Count)
                        W2 = fPfE2(Count)
                        fIc = 1
                        Call pnFit(RA, Count, W1, W2, fIc, r, SpecCnt)
                        Exit Do
                    End If
                Else
                    If Not (Y < fPfE2(Count) Or Z < fPfE1(Count)) Then
                        JS = Y
                        JE = Z - fPfE1(Count)
                        PoCnt = PoCnt + 1
                        If PoCnt > 3000 Then
                            Exit Sub
                        End If
                        PndOrder(PoCnt) = Count
                        Select Case fPKind(Count)
                            Case 0
                                RA = RA + fPfE1(Count) / 10.0F
                            Case 1, 2
                                RA = RA + (fPfE1(Count) * fPfE2(Count)) / 100.0F
                        End Select
                        fPNCnt(Count) = fPNCnt(Count) - 1
                        W1 = Y - fPfE2(Count)
                        W2 = fPfE1(Count)
                        fIc = 2
                        Call pnFit(RA, Count, W1, W2, fIc, r, SpecCnt)
                        Exit Do
                    End If
                End If
            End If
            Count = Count + 1
        Loop Until Count > SpecCnt

        ' W1 and W2 stay 0 when no type fits, so RC changes only after a placement; the product is
        ' formed in Integer before it is stored as Single.
        If W1 * W2 > RC Then
            RC = W1 * W2
        End If

    End Sub
End Class
