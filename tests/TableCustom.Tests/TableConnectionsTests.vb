Imports System.Reflection
Imports System.Windows.Forms
Imports TableCustom
Imports Xunit

Public Class TableConnectionsTests

    ' Contacts and events in the order the control needs them: headers, event names and combo
    ' lists first, then the rows and columns, then createFramework.
    Private Shared Function Tabella() As TableConnections
        ' Headers, event names and combo lists come before the rows and columns, and
        ' createFramework runs last, as the comment above states.
        Dim t As New TableConnections()
        t.initHeaderConnessioni = {"Nome", "Telefono"}
        Dim nomi As New Collection : nomi.Add("Allarme") : nomi.Add("Guasto")
        t.eventsList(nomi)
        Dim msg As New Collection : msg.Add("Nessuno", "0") : msg.Add("Messaggio 1", "1")
        Dim tipi As New Collection : tipi.Add("SMS", "0") : tipi.Add("Voce", "1")
        t.initComboBoxes(msg, tipi)
        t.addConnessione("C1", {"Mario", "3331"})
        t.addConnessione("C2", {"Anna", "3332"})
        t.addEvento("E1", {"1", "0"})
        t.addEvento("E2", {"0", "1"})
        t.createFramework()
        Return t
    End Function

    Private Shared Function Casella(ByVal t As TableConnections, ByVal chiave As String) As cellCheck.checkCell
        ' Controls(0) holds the generated cells, and each cell is found by its Tag; Single fails
        ' the test if no cell or more than one cell carries that key.
        Return t.Controls(0).Controls.OfType(Of cellCheck.checkCell)().Single(Function(c) CStr(c.Tag) = chiave)
    End Function

    <Fact>
    Public Sub TickingACellAssociatesThatContactWithThatEvent()
        Using t = Tabella()
            Dim visto As Object() = Nothing
            ' The handler keeps its arguments in the order they arrive: the new state, then the
            ' contact key, then the event key.
            AddHandler t.changeStateAssociation, Sub(st, conn, ev) visto = {st, conn, ev}
            Casella(t, "1-0").value = True
            ' Ticking the cell tagged 1-0 reports contact C1 and event E2, the second event added
            ' in Tabella.
            Assert.Equal(New Object() {True, "C1", "E2"}, visto)
        End Using
    End Sub

    <Fact>
    Public Sub AMatchSetFromCodeTicksTheCellWithoutReportingIt()
        Using t = Tabella()
            Dim eventi = 0
            AddHandler t.changeStateAssociation, Sub(st, conn, ev) eventi += 1
            ' The numbers given here land on the cell tagged 1-0: 2 picks the same event as the
            ' first part of that tag, and 1 picks contact C1.
            t.creaMatch(True, 2, 1)
            Assert.True(Casella(t, "1-0").value)
            Assert.False(Casella(t, "0-1").value)
            ' A match set through creaMatch changes the cell's value but raises no
            ' changeStateAssociation, so eventi stays at zero.
            Assert.Equal(0, eventi)
        End Using
    End Sub

    <Fact>
    Public Sub ContactEditsAreCutOrClearedAsTheColumnRequires()
        Using f As New Form(), t = Tabella()
            f.Controls.Add(t)
            ' Showing the form gives the text boxes window handles, which nome.Handle needs when
            ' the messages are built.
            f.Show()
            Dim visti As New List(Of Object())
            AddHandler t.changeTextConnessioni, Sub(n, tel, obj) visti.Add({n, tel, obj})
            Dim celle = t.Controls(0).Controls.OfType(Of TextBox)().Where(Function(c) c.Name = "txctrl").ToList()
            ' Keys typed at the end of the name, as the window system hands them to the cell.
            Dim nome = celle.Single(Function(c) CStr(c.Tag) = "0-2")
            ' The caret goes to the end, so each typed character is added after the existing
            ' "Anna".
            nome.SelectionStart = nome.Text.Length
            Dim wndProc = GetType(TextBox).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
            For Each ch In " Maria Verdi Rossi"
                ' &H102 is the Win32 WM_CHAR message. Calling the text box's WndProc through
                ' reflection feeds it real key input, so the input handling runs, which setting
                ' Text would skip.
                wndProc.Invoke(nome, {Message.Create(nome.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero)})
            Next
            celle.Single(Function(c) CStr(c.Tag) = "1-1").Text = "abc"
            ' The last name reported for C2 is "Anna Maria Verdi", 16 characters, so the rest of "
            ' Rossi" was dropped. The phone slot is Nothing because only the name changed.
            Assert.Equal(New Object() {"Anna Maria Verdi", Nothing, "C2"}, visti.Last(Function(v) v(0) IsNot Nothing))
            ' Setting "abc" in the phone cell reports an empty phone for C1, so text that is not a
            ' number is cleared.
            Assert.Equal(New Object() {Nothing, "", "C1"}, visti.Last())
        End Using
    End Sub

End Class
