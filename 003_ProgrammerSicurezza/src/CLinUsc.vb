''' <summary>
''' Wraps either a CLinea or a CUscita behind one set of properties, so callers can read and edit a
''' line and an output the same way. The constructor decides once which of the two private fields is
''' filled. Every member then checks the line first and the output second, and forwards to the
''' matching member of the wrapped object. If the constructor received an object of neither type,
''' getters return neutral values (0, False, "") and setters and node operations do nothing.
''' </summary>
Friend Class CLinUsc
    
    ''' <summary>
    ''' At most one of these two fields is non-Nothing after construction. The order of the
    ''' If/ElseIf branches below only matters in that neither-set case.
    ''' </summary>
    Dim lin As CLinea
    Dim usc As CUscita
    ''' <summary>
    ''' Any other type of item, or Nothing, leaves both fields Nothing. The wrapper then answers
    ''' with the empty defaults described above.
    ''' </summary>
    Public Sub New(ByRef item As Object)
        usc = Nothing
        lin = Nothing
        If TypeOf item Is CLinea Then
            lin = item
        ElseIf TypeOf item Is CUscita Then
            usc = item
        End If
    End Sub
    ''' <summary>
    ''' The value is narrowed with CShort when set. A value outside the Short range, such as 40000,
    ''' raises an overflow exception instead of being stored.
    ''' </summary>
    Public Property Numero() As Integer
        Get
            If Not IsNothing(lin) Then
                Numero = lin.Numero
            ElseIf Not IsNothing(usc) Then
                Numero = usc.Numero
            Else
                Numero = 0
            End If
        End Get
        Set(ByVal Value As Integer)
            If Not IsNothing(lin) Then
                lin.Numero = CShort(Value)
            ElseIf Not IsNothing(usc) Then
                usc.Numero = CShort(Value)
            End If
        End Set
    End Property
    Public Property Assegnata() As Boolean
        Get
            If Not IsNothing(lin) Then
                Assegnata = lin.Assegnata
            ElseIf Not IsNothing(usc) Then
                Assegnata = usc.Assegnata
            Else
                Assegnata = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            If Not IsNothing(lin) Then
                lin.Assegnata = Value
            ElseIf Not IsNothing(usc) Then
                usc.Assegnata = Value
            End If
        End Set
    End Property
    Public Property Definita() As Boolean
        Get
            If Not IsNothing(lin) Then
                Definita = lin.Definita
            ElseIf Not IsNothing(usc) Then
                Definita = usc.Definita
            Else
                Definita = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            If Not IsNothing(lin) Then
                lin.Definita = Value
            ElseIf Not IsNothing(usc) Then
                usc.Definita = Value
            End If
        End Set
    End Property
    Public Property Nome() As String
        Get
            If Not IsNothing(lin) Then
                Nome = lin.Nome
            ElseIf Not IsNothing(usc) Then
                Nome = usc.Nome
            Else
                Nome = ""
            End If
        End Get
        Set(ByVal Value As String)
            If Not IsNothing(lin) Then
                lin.Nome = Value
            ElseIf Not IsNothing(usc) Then
                usc.Nome = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read-only, because the identifier comes from the wrapped object itself.
    ''' </summary>
    Public ReadOnly Property IDChar() As String
        Get
            If Not IsNothing(lin) Then
                IDChar = lin.IDChar
            ElseIf Not IsNothing(usc) Then
                IDChar = usc.IDChar
            Else
                IDChar = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Gives a one-letter tag for the wrapped kind: "L" for a line, "U" for an output. Other tags
    ''' below follow the same pattern: IDModulo gives "I"/"O" and IDMoresetto gives "I-"/"U-".
    ''' </summary>
    Public ReadOnly Property IDtype() As String
        Get
            If Not IsNothing(lin) Then
                IDtype = "L"
            ElseIf Not IsNothing(usc) Then
                IDtype = "U"
            Else
                IDtype = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Returns the global capacity limit for the wrapped kind, so shared code can bound loops
    ''' without knowing which kind it holds.
    ''' </summary>
    Public ReadOnly Property NMAX() As Integer
        Get
            If Not IsNothing(lin) Then
                NMAX = NMAX_LINEE
            ElseIf Not IsNothing(usc) Then
                NMAX = NMAX_USCITE
            Else
                NMAX = 0
            End If
        End Get
    End Property
    Public ReadOnly Property NModMAX() As Integer
        Get
            If Not IsNothing(lin) Then
                NModMAX = NMAX_MODULI_INPUT
            ElseIf Not IsNothing(usc) Then
                NModMAX = NMAX_MODULI_OUTPUT
            Else
                NModMAX = 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' The resource key is built by concatenation, for example "str" &amp; 1053 gives "str1053",
    ''' and is looked up in the current language IDLingua.
    ''' </summary>
    Public ReadOnly Property ColTitle() As String
        Get
            If Not IsNothing(lin) Then
                ColTitle = GetLocaleString(IDLingua, "str" & 1053)
            ElseIf Not IsNothing(usc) Then
                ColTitle = GetLocaleString(IDLingua, "str" & 1160)
            Else
                ColTitle = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Reads the terminal count of the given module for the wrapped kind: NLinee for a line,
    ''' NUscite for an output. It dereferences modulo only when something is wrapped, so a Nothing
    ''' module is harmless only in the empty case.
    ''' </summary>
    Public Function NumMorsetti(ByRef modulo As CModuloInOut) As Integer
        If Not IsNothing(lin) Then
            NumMorsetti = modulo.NLinee
        ElseIf Not IsNothing(usc) Then
            NumMorsetti = modulo.NUscite
        Else
            NumMorsetti = 0
        End If
    End Function
    Public ReadOnly Property IDMoresetto() As String
        Get
            If Not IsNothing(lin) Then
                IDMoresetto = "I-"
            ElseIf Not IsNothing(usc) Then
                IDMoresetto = "U-"
            Else
                IDMoresetto = ""
            End If
        End Get
    End Property
    Public ReadOnly Property IDModulo() As String
        Get
            If Not IsNothing(lin) Then
                IDModulo = "I"
            ElseIf Not IsNothing(usc) Then
                IDModulo = "O"
            Else
                IDModulo = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Zero-padding patterns of different widths. As .NET custom numeric formats, 7 becomes "0007"
    ''' for a line and "007" for an output.
    ''' </summary>
    Public ReadOnly Property HWFormatString() As String
        Get
            If Not IsNothing(lin) Then
                HWFormatString = "0000"
            ElseIf Not IsNothing(usc) Then
                HWFormatString = "000"
            Else
                HWFormatString = ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' The same name maps to different fields: a line's Ingresso and an output's Morsetto. Both are
    ''' narrowed to Short on set.
    ''' </summary>
    Public Property Indice() As Integer
        Get
            If Not IsNothing(lin) Then
                Indice = lin.Ingresso
            ElseIf Not IsNothing(usc) Then
                Indice = usc.Morsetto
            Else
                Indice = 0
            End If
        End Get
        Set(ByVal Value As Integer)
            If Not IsNothing(lin) Then
                lin.Ingresso = CShort(Value)
            ElseIf Not IsNothing(usc) Then
                usc.Morsetto = CShort(Value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Maps to ModuloIngressi for a line and ModuloUscite for an output. Values are narrowed to
    ''' Short on set.
    ''' </summary>
    Public Property Modulo() As Integer
        Get
            If Not IsNothing(lin) Then
                Modulo = lin.ModuloIngressi
            ElseIf Not IsNothing(usc) Then
                Modulo = usc.ModuloUscite
            Else
                Modulo = 0
            End If
        End Get
        Set(ByVal Value As Integer)
            If Not IsNothing(lin) Then
                lin.ModuloIngressi = CShort(Value)
            ElseIf Not IsNothing(usc) Then
                usc.ModuloUscite = CShort(Value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Passes the tree and root straight to the wrapped object's own node removal. Nothing happens
    ''' when the wrapper is empty.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Not IsNothing(lin) Then
            lin.EliminaNodo(tvwCorr, Radice)
        ElseIf Not IsNothing(usc) Then
            usc.EliminaNodo(tvwCorr, Radice)
        End If
    End Sub
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Not IsNothing(lin) Then
            lin.AggiungiNodo(tvwCorr, Radice)
        ElseIf Not IsNothing(usc) Then
            usc.AggiungiNodo(tvwCorr, Radice)
        End If
    End Sub
    ''' <summary>
    ''' The getter has no Else branch, so an empty wrapper returns the Short default 0. On set, a
    ''' line stores the Short as is. An output narrows it with CByte, so values outside 0–255, such
    ''' as -1, raise an overflow exception.
    ''' </summary>
    Public Property Tipo() As Short
        Get
            If Not IsNothing(lin) Then
                Tipo = lin.TipoRFL
            ElseIf Not IsNothing(usc) Then
                Tipo = usc.Tipo
            End If
        End Get
        Set (ByVal Value As Short)
            If Not IsNothing(lin) Then
                lin.TipoRFL = Value
            ElseIf Not IsNothing(usc) Then
                usc.Tipo = CByte(Value)
            End If
        End Set
    End Property
End Class
