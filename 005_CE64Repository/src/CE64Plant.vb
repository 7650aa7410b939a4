' Holds one plant's controller settings and its child collections, backed by an XmlDocument kept
' in the field xDoc. Load reads Config.XML from a folder, checks only the PLANT root element and
' its Name attribute, and sets NeedLoadVars; the real parsing waits for LoadVarFromXml.
' LoadVarFromXml walks PLANT/CENTRALE, fills the scalar properties, and passes each collection
' element to the matching child type's IsValidNode and LoadFromXml. Save writes xDoc through a
' temporary file and keeps a backup, then sets NeedLoadVars again so the next LoadVarFromXml
' reparses. Load or CreateXmlFrame must run before LoadVarFromXml or Save, because both read xDoc.
Imports System.IO
Imports System.Xml

Public Class CE64Plant
    ''' <summary>
    ''' Name of the root element, used when the file is read, built and queried. LoadVarFromXml
    ''' looks under the path "/PLANT/CENTRALE".
    ''' </summary>
    Public Const ObjectType = "PLANT"

    '==========================================================================================
    ' Propiedades privadas
    '==========================================================================================
    Private sKey As String = String.Empty
    ''' <summary>
    ''' Set from the root's Name attribute by Load, and through the setters of both Name and Nome.
    ''' Defaults does not reset it.
    ''' </summary>
    Private sName As String = String.Empty
    Private bRemoved As Boolean = False             ' Indica que el item ha sido borrado.
    Private bUpdated As Boolean = False             ' Indica que se han modificado loas variables de esta instancia.
    ''' <summary>
    ''' Lazy-load flag. Load and Save set it to True, and a successful LoadVarFromXml clears it.
    ''' While it is False, LoadVarFromXml returns True without touching xDoc.
    ''' </summary>
    Private bNeedLoadVars As Boolean = False
    ''' <summary>
    ''' Replaced by Load and by CreateXmlFrame. It stays Nothing until one of them runs, so Save and
    ''' LoadVarFromXml depend on that earlier call.
    ''' </summary>
    Private xDoc As XmlDocument                     ' Control para acceder al fichero XML.

    '==========================================================================================
    ' Variables del grupo
    '==========================================================================================
    Dim sIDChar As String               ' 10-Byte ASCII Text ID used to identify the controller. 
    ''' <summary>
    ''' The Nome property reads and writes sName, not this field. Here it is only set to empty by
    ''' Defaults.
    ''' </summary>
    Dim sNome As String                 ' 30-byte ASCII Text describing the controller. 
    Dim sDescrizione As String          ' 30-byte ASCII Text Long description of the controller instance. 
    ''' <summary>
    ''' Filled from the integer text of the MODELLO element by LoadVarFromXml. It stays UNDEFINED if
    ''' that element is absent.
    ''' </summary>
    Dim enModello As Model = Model.UNDEFINED      ' Byte indicating the Model of system. 
    Dim sIndirizzo As String            ' 30-byte ASCII address of the controller. 
    Dim sCittà As String                ' 30-byte ASCII address of the controller. 
    Dim sTelCliente As String           ' 16-byte ASCII text field used for a general purpose field. 
    Dim sTelCentrale As String          ' 16-byte ASCII text field used for a general purpose field. 
    Dim sFirmWare As String             ' 10-Byte Firmware version number (60), last update. 
    ''' <summary>
    ''' Defaults sets this to the current time. A file without a DataModifica element therefore
    ''' reports the moment the values were reset.
    ''' </summary>
    Dim dtDataModifica As Date          ' 8-Byte (8) The last programming date. 
    Dim btSchedaRTC As Byte = 0         ' Byte for indicating the RTC board (61). 
    Dim btOpzioni As Byte = 0           ' Byte containing various miscellaneous options settings (60h). 
    Dim sCRC As String                  ' 8-Checksum piantaByte CRC field. 

    '==========================================================================================
    'Acceso a los elementos de una planta
    '==========================================================================================
    Private lsLines As New List(Of CE64Line)                    ' Propiedad con la lista de líneas.
    ''' <summary>
    ''' These lists are created once with the object and are never replaced. Defaults empties them
    ''' in place, so references handed out by the list properties stay attached to the same list.
    ''' </summary>
    Private lsOutputs As New List(Of CE64Output)                ' Propiedad con la lista de Salidas.
    Private lsKeyboards As New List(Of CE64Keyboard)            ' Propiedad con la lista de Teclados.
    Private lsAree As New List(Of CE64Area)                     ' Propiedad con la lista de áreas.
    Private lsPartitions As New List(Of CE64Partition)          ' Propiedad con la lista de particiones.
    Private lsInModules As New List(Of CE64InModule)            ' Propiedad con la lista de Entradas.
    Private lsOutModules As New List(Of CE64OutModule)          ' Propiedad con la lista de Salidas.
    Private lsInseritori As New List(Of CE64Inseritore)         ' Propiedad con la lista de Insertores.
    Private lsAudioModules As New List(Of CE64AudioModule)      ' Propiedad con la lista de Módulos de Audio.
    Private lsExternalModules As New List(Of CE64ExternalModule)' Propiedad con la lista de Módulos Externos.

    '==========================================================================================
    ' Variables auxiliares
    '==========================================================================================
    Private sLastFolderName As String       ' String de almacennnsiento del path donde está almacenada la receta.
    ''' <summary>
    ''' Set by Save. If Save gets no file name, this becomes "Config.XML", the same name Load reads.
    ''' </summary>
    Private sLastXmlFileName As String      ' String de almacennnsiento del nombre del ultico fichero Xml.

    '==========================================================================================
    ' Enumerado para los tipos de Modelo conocidos
    '==========================================================================================
    Public Enum Model
        ''' <summary>
        ''' Numbering starts at -1, so the listed models take 0, 1, 2 and so on in order.
        ''' LoadVarFromXml casts the MODELLO integer straight to this enum. For example, text "3"
        ''' gives DEFENDER64, and "0" gives CE64T.
        ''' </summary>
        UNDEFINED = -1
        CE64T
        CE16T
        SOLUTION16
        DEFENDER64
        DEFENDER12
        DEFENDER8
        DEFENDER64T
        DEFENDER_HYBRID
        CE2N
        CT_PRO
        DEFENDER_WEB
        DEFENDER_HYBRID_WEB
    End Enum
    '==========================================================================================
    ' Constructores de la clase
    '==========================================================================================
    Public Sub New()
        ' Field initializers have already created the lists, so Defaults only resets the values
        ' and empties the still-empty lists.
        Defaults()
    End Sub

    ''' <summary>
    ''' The key is stored once here. It has no setter, and Load does not change it.
    ''' </summary>
    Public Sub New(ByVal key As String)
        Defaults()
        sKey = key
    End Sub

    ''' <summary>
    ''' The name given here is overwritten later if Load finds a Name attribute, or if
    ''' LoadVarFromXml finds a Nome element.
    ''' </summary>
    Public Sub New(ByVal key As String, ByVal name As String)
        Defaults()
        sKey = key
        sName = name
    End Sub

    '==========================================================================================
    ' Propiedades de acceso a las variables del objeto.
    '==========================================================================================
    Public Property Removed() As Boolean    ' Indica si se ha borrdo el elemento.
        Get
            Return bRemoved
        End Get
        Set(ByVal value As Boolean)
            bRemoved = value
        End Set
    End Property

    ''' <summary>
    ''' Save sets this back to False. Nothing in this class sets it to True, so the setter is the
    ''' only way it becomes True.
    ''' </summary>
    Public Property Updated() As Boolean    ' Indica si se han modificado las variables del elemento.
        Get
            Return bUpdated
        End Get
        Set(ByVal value As Boolean)
            bUpdated = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this to True forces the next LoadVarFromXml to reparse xDoc. Setting it to False
    ''' makes that call return True with the current values left as they are.
    ''' </summary>
    Public Property NeedLoadVars() As Boolean    ' Indica que es necesario leer las variables del elemento.
        Get
            Return bNeedLoadVars
        End Get
        Set(ByVal value As Boolean)
            bNeedLoadVars = value
        End Set
    End Property

    Public ReadOnly Property Key() As String    ' Clave del objeto Receta. Igual que el atributo Name del XMLNode (o el nombre del subdirectorio).
        Get
            Return sKey
        End Get
    End Property

    Public Property Name() As String    ' Nombre de la planta.
        Get
            Return sName
        End Get
        Set(ByVal value As String)
            sName = value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the IDChar element. The stored text is taken as is, with no check on the 10-byte
    ''' width stated in the field comment.
    ''' </summary>
    Public Property IDChar() As String
        Get
            Return sIDChar
        End Get
        Set(ByVal value As String)
            sIDChar = value
        End Set
    End Property

    ''' <summary>
    ''' Shares sName with Name. A Nome element read by LoadVarFromXml therefore replaces the name
    ''' taken from the root's Name attribute by Load.
    ''' </summary>
    Public Property Nome() As String
        Get
            Return sName
        End Get
        Set(ByVal value As String)
            sName = value
        End Set
    End Property

    Public Property Descrizione() As String
        Get
            Return sDescrizione
        End Get
        Set(ByVal value As String)
            sDescrizione = value
        End Set
    End Property

    ''' <summary>
    ''' Any Model value can be assigned, including UNDEFINED. LoadVarFromXml can also store an
    ''' integer that matches no listed member, because it casts without checking.
    ''' </summary>
    Public Property Modello() As Model
        Get
            Return enModello
        End Get
        Set(ByVal value As Model)
            enModello = value
        End Set
    End Property

    Public Property Indirizzo() As String
        Get
            Return sIndirizzo
        End Get
        Set(ByVal value As String)
            sIndirizzo = value
        End Set
    End Property

    Public Property Città() As String
        Get
            Return sCittà
        End Get
        Set(ByVal value As String)
            sCittà = value
        End Set
    End Property

    Public Property TelCliente() As String
        Get
            Return sTelCliente
        End Get
        Set(ByVal value As String)
            sTelCliente = value
        End Set
    End Property

    Public Property TelCentrale() As String
        Get
            Return sTelCentrale
        End Get
        Set(ByVal value As String)
            sTelCentrale = value
        End Set
    End Property

    Public Property FirmWare() As String
        Get
            Return sFirmWare
        End Get
        Set(ByVal value As String)
            sFirmWare = value
        End Set
    End Property

    ''' <summary>
    ''' LoadVarFromXml parses this with the invariant culture, so the stored XML text must be in an
    ''' invariant date format, whatever the machine's regional settings.
    ''' </summary>
    Public Property DataModifica() As Date
        Get
            Return dtDataModifica
        End Get
        Set(ByVal value As Date)
            dtDataModifica = value
        End Set
    End Property

    ''' <summary>
    ''' LoadVarFromXml fills this with Convert.ToByte. Text outside 0 to 255, or text that is not
    ''' numeric, throws and ends the whole load in its Catch block.
    ''' </summary>
    Public Property SchedaRTC() As Byte
        Get
            Return btSchedaRTC
        End Get
        Set(ByVal value As Byte)
            btSchedaRTC = value
        End Set
    End Property

    Public Property Opzioni() As Byte
        Get
            Return btOpzioni
        End Get
        Set(ByVal value As Byte)
            btOpzioni = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults does not clear this field. A reload without a CRC element keeps the earlier value,
    ''' and a new object keeps Nothing.
    ''' </summary>
    Public Property CRC() As String
        Get
            Return sCRC
        End Get
        Set(ByVal value As String)
            sCRC = value
        End Set
    End Property

    '==========================================================================================
    ' Acceso a las Listas de Líneas
    '==========================================================================================
    Public ReadOnly Property Lines() As List(Of CE64Line)
        Get
            ' Returns the live list, not a copy. Callers may add or remove items, and a reload
            ' through LoadVarFromXml empties it first, in Defaults.
            Return lsLines
        End Get
    End Property

    '==========================================================================================
    ' Acceso a la Lista de Salidas
    '==========================================================================================
    Public ReadOnly Property Outputs() As List(Of CE64Output)
        Get
            ' The same live-list rule as Lines applies to this list and to each collection
            ' property below.
            Return lsOutputs
        End Get
    End Property

    '==========================================================================================
    ' Acceso a las Listas Teclados
    '==========================================================================================
    Public ReadOnly Property Keyboards() As List(Of CE64Keyboard)
        Get
            Return lsKeyboards
        End Get
    End Property

    '==========================================================================================
    ' Acceso a las Listas Áreas (ampliación de componentes) 
    '==========================================================================================
    Public ReadOnly Property Aree() As List(Of CE64Area)
        Get
            Return lsAree
        End Get
    End Property

    '==========================================================================================
    ' Acceso a las Listas Partiizaciones 
    '==========================================================================================
    Public ReadOnly Property Partitions() As List(Of CE64Partition)
        Get
            Return lsPartitions
        End Get
    End Property

    '==========================================================================================
    ' Acceso a las Listas Módulos de Entradas
    '==========================================================================================
    Public ReadOnly Property InModules() As List(Of CE64InModule)
        Get
            Return lsInModules
        End Get
    End Property

    '==========================================================================================
    ' Acceso a las Salidas Módulos de Salidas
    '==========================================================================================
    Public ReadOnly Property OutModules() As List(Of CE64OutModule)
        Get
            Return lsOutModules
        End Get
    End Property

    '==========================================================================================
    ' Acceso a las Salidas Inseritores
    '==========================================================================================
    Public ReadOnly Property Inseritori() As List(Of CE64Inseritore)
        Get
            Return lsInseritori
        End Get
    End Property

    '==========================================================================================
    ' Acceso a las Salidas Módulos de Audio
    '==========================================================================================
    Public ReadOnly Property AudioModules() As List(Of CE64AudioModule)
        Get
            Return lsAudioModules
        End Get
    End Property

    '==========================================================================================
    ' Acceso a las Salidas Módulos Externos
    '==========================================================================================
    Public ReadOnly Property ExternalModules() As List(Of CE64ExternalModule)
        Get
            Return lsExternalModules
        End Get
    End Property

    '==========================================================================================
    ' Acceso a los elementos Auxiliares.
    '==========================================================================================
    Public Property LastFolderName() As String  ' Dirección del último directorio abierto.
        Get
            ' Set by Save to the folder it wrote into. Load does not set it.
            Return sLastFolderName
        End Get
        Set(ByVal value As String)
            sLastFolderName = value
        End Set
    End Property

    Public Property LastXmlFileName() As String ' Nombre del último fichero abierto.
        Get
            ' Holds the file name used by the last Save, "Config.XML" when no name was passed. It
            ' is only combined with LastFolderName inside Save.
            Return sLastXmlFileName
        End Get
        Set(ByVal value As String)
            sLastXmlFileName = value
        End Set
    End Property

    '==========================================================================================
    ' Métodos Privados de la clase  (Propios del objeto)
    ' Asignación de valores por defecto.
    '==========================================================================================
    Private Sub Defaults()
        ' Resets every controller field except sName, sCRC, the key, the state flags and xDoc.
        ' LoadVarFromXml calls this before parsing, so values from an earlier load do not leak
        ' into elements the new file omits.
        sIDChar = String.Empty
        sNome = String.Empty
        sDescrizione = String.Empty
        enModello = Model.UNDEFINED
        sIndirizzo = String.Empty
        sCittà = String.Empty
        sTelCliente = String.Empty
        sTelCentrale = String.Empty
        sFirmWare = String.Empty
        dtDataModifica = Date.Now
        btSchedaRTC = 0
        btOpzioni = 0

        ' The lists are cleared before parsing so that repeated LoadVarFromXml calls do not append
        ' duplicate children to items already loaded.
        lsLines.Clear()
        lsOutputs.Clear()
        lsKeyboards.Clear()
        lsAree.Clear()
        lsPartitions.Clear()
        lsInModules.Clear()
        lsOutModules.Clear()
        lsInseritori.Clear()
        lsAudioModules.Clear()
        lsExternalModules.Clear()
    End Sub

    ''' <summary>
    ''' Each Load helper scans only the direct children of its container element. It skips any node
    ''' the child type's IsValidNode rejects, and drops any item whose LoadFromXml returns False.
    ''' With no As clause, the return type is Object holding a Boolean.
    ''' </summary>
    Private Function LoadLines(ByVal root As XmlNode)
        LoadLines = False
        ' An empty container element leaves the list empty, and the helper still returns True.
        For Each node As XmlNode In root.ChildNodes
            If CE64Line.IsValidNode(node) Then
                Dim obj As New CE64Line
                If obj.LoadFromXml(node) Then
                    lsLines.Add(obj)
                End If
            End If
        Next
        ' True is returned once the loop finishes. An exception thrown by a child's LoadFromXml
        ' leaves before this line and reaches the caller's Catch block.
        LoadLines = True
    End Function

    ''' <summary>
    ''' Same pattern as LoadLines, applied to USCITE children with CE64Output.
    ''' </summary>
    Private Function LoadOutputs(ByVal root As XmlNode)
        LoadOutputs = False
        For Each node As XmlNode In root.ChildNodes
            If CE64Output.IsValidNode(node) Then
                Dim obj As New CE64Output
                If obj.LoadFromXml(node) Then
                    lsOutputs.Add(obj)
                End If
            End If
        Next
        LoadOutputs = True
    End Function

    ''' <summary>
    ''' Same pattern as LoadLines, applied to TASTIERE children with CE64Keyboard.
    ''' </summary>
    Private Function LoadKeyboards(ByVal root As XmlNode)
        LoadKeyboards = False
        For Each node As XmlNode In root.ChildNodes
            If CE64Keyboard.IsValidNode(node) Then
                Dim obj As New CE64Keyboard
                If obj.LoadFromXml(node) Then
                    lsKeyboards.Add(obj)
                End If
            End If
        Next
        LoadKeyboards = True
    End Function

    ''' <summary>
    ''' Same pattern as LoadLines, applied to AREE children with CE64Area.
    ''' </summary>
    Private Function LoadAree(ByVal root As XmlNode)
        LoadAree = False
        For Each node As XmlNode In root.ChildNodes
            If CE64Area.IsValidNode(node) Then
                Dim obj As New CE64Area
                If obj.LoadFromXml(node) Then
                    lsAree.Add(obj)
                End If
            End If
        Next
        LoadAree = True
    End Function

    ''' <summary>
    ''' Same pattern as LoadLines, applied to PARTIZIONI children with CE64Partition.
    ''' </summary>
    Private Function LoadPartitions(ByVal root As XmlNode)
        LoadPartitions = False
        For Each node As XmlNode In root.ChildNodes
            If CE64Partition.IsValidNode(node) Then
                Dim obj As New CE64Partition
                If obj.LoadFromXml(node) Then
                    lsPartitions.Add(obj)
                End If
            End If
        Next
        LoadPartitions = True
    End Function

    ''' <summary>
    ''' Same pattern as LoadLines, applied to MODULIIN children with CE64InModule.
    ''' </summary>
    Private Function LoadInModules(ByVal root As XmlNode)
        LoadInModules = False
        For Each node As XmlNode In root.ChildNodes
            If CE64InModule.IsValidNode(node) Then
                Dim obj As New CE64InModule
                If obj.LoadFromXml(node) Then
                    lsInModules.Add(obj)
                End If
            End If
        Next
        LoadInModules = True
    End Function

    ''' <summary>
    ''' Same pattern as LoadLines, applied to MODULIOUT children with CE64OutModule.
    ''' </summary>
    Private Function LoadOutModules(ByVal root As XmlNode)
        LoadOutModules = False
        For Each node As XmlNode In root.ChildNodes
            If CE64OutModule.IsValidNode(node) Then
                Dim obj As New CE64OutModule
                If obj.LoadFromXml(node) Then
                    lsOutModules.Add(obj)
                End If
            End If
        Next
        LoadOutModules = True
    End Function

    ''' <summary>
    ''' Same pattern as LoadLines, applied to INSERITORI children with CE64Inseritore.
    ''' </summary>
    Private Function LoadInseritori(ByVal root As XmlNode)
        LoadInseritori = False
        For Each node As XmlNode In root.ChildNodes
            If CE64Inseritore.IsValidNode(node) Then
                Dim obj As New CE64Inseritore
                If obj.LoadFromXml(node) Then
                    lsInseritori.Add(obj)
                End If
            End If
        Next
        LoadInseritori = True
    End Function

    ''' <summary>
    ''' Same pattern as LoadLines, applied to MODULIAUDIO children with CE64AudioModule.
    ''' </summary>
    Private Function LoadAudioModules(ByVal root As XmlNode)
        LoadAudioModules = False
        For Each node As XmlNode In root.ChildNodes
            If CE64AudioModule.IsValidNode(node) Then
                Dim obj As New CE64AudioModule
                If obj.LoadFromXml(node) Then
                    lsAudioModules.Add(obj)
                End If
            End If
        Next
        LoadAudioModules = True
    End Function

    ''' <summary>
    ''' Same pattern as LoadLines, applied to MODULIESTERNI children with CE64ExternalModule.
    ''' </summary>
    Private Function LoadExternalModules(ByVal root As XmlNode)
        LoadExternalModules = False
        For Each node As XmlNode In root.ChildNodes
            If CE64ExternalModule.IsValidNode(node) Then
                Dim obj As New CE64ExternalModule
                If obj.LoadFromXml(node) Then
                    lsExternalModules.Add(obj)
                End If
            End If
        Next
        LoadExternalModules = True
    End Function

    '==========================================================================================
    ' Función Publica para carar las variables del grupo
    ' El string de entrada sólo se usa para indicar donde ha ido.
    '==========================================================================================
    Public Function LoadVarFromXml(Optional ByVal s As String = "") As Boolean
        ' Records the element being read as "name: text". The Catch block overwrites it with the
        ' exception message. It is never returned or exposed.
        Dim lastOpen As String = String.Empty
        LoadVarFromXml = False
        ' This is the lazy path. After Load, the flag is True, so the first call parses. Later
        ' calls return True at once until Save or a caller sets the flag again.
        If NeedLoadVars Then
            LoadVarFromXml = False
            ' This line runs outside the Try block. If xDoc is still Nothing because neither Load
            ' nor CreateXmlFrame ran, the exception goes to the caller. A document with no
            ' CENTRALE under PLANT returns False and changes nothing.
            Dim rootZone As XmlNode = xDoc.SelectSingleNode("/" & ObjectType + "/" + "CENTRALE")
            If rootZone IsNot Nothing Then
                ' Fields and lists are reset only after the CENTRALE element has been found, so a
                ' document without it leaves the earlier values untouched.
                Defaults()
                Try
                    ' Elements are handled in document order, and unknown names are ignored. If a
                    ' name repeats, a later scalar overwrites the earlier one, while a repeated
                    ' collection element appends more items to the same list.
                    For Each node As XmlNode In rootZone.ChildNodes
                        lastOpen = node.Name & ": " & node.InnerText
                        Select Case node.Name
                            ' Relies on implicit conversion from Integer to the Model enum. For
                            ' example, text "9" becomes CT_PRO, and non-numeric text throws
                            ' FormatException into the Catch block.
                            Case "MODELLO" : Modello = Convert.ToInt32(node.InnerText)
                            Case "IDChar" : IDChar = node.InnerText
                            Case "Nome" : Nome = node.InnerText
                            Case "Descrizione" : Descrizione = node.InnerText
                            Case "Indirizzo" : Indirizzo = node.InnerText
                            Case "Citta" : Città = node.InnerText
                            Case "TelCliente" : TelCliente = node.InnerText
                            Case "TelCentrale" : TelCentrale = node.InnerText
                            Case "FirmWare" : FirmWare = node.InnerText
                            ' An empty culture name gives the invariant culture, so a date written
                            ' as "06/15/2020 10:30:00" is read as month, then day.
                            Case "DataModifica" : DataModifica = Convert.ToDateTime(node.InnerText, New System.Globalization.CultureInfo(""))
                            ' SchedaRTC and Opzioni both use Convert.ToByte. For example, "61"
                            ' gives 61, while "300" throws OverflowException, which leaves the
                            ' load half-filled with the flag still True.
                            Case "SchedaRTC" : SchedaRTC = Convert.ToByte(node.InnerText)
                            Case "Opzioni" : Opzioni = Convert.ToByte(node.InnerText)
                            Case "CRC" : CRC = node.InnerText
                            Case "LINEE"
                                ' On a False result, the values are reset and the method exits
                                ' with False, leaving NeedLoadVars True. The same handling repeats
                                ' for every collection case below.
                                If Not LoadLines(node) Then
                                    Defaults()
                                    Exit Function
                                End If
                            Case "USCITE"
                                If Not LoadOutputs(node) Then
                                    Defaults()
                                    Exit Function
                                End If
                            Case "TASTIERE"
                                If Not LoadKeyboards(node) Then
                                    Defaults()
                                    Exit Function
                                End If
                            Case "AREE"
                                If Not LoadAree(node) Then
                                    Defaults()
                                    Exit Function
                                End If
                            Case "PARTIZIONI"
                                If Not LoadPartitions(node) Then
                                    Defaults()
                                    Exit Function
                                End If
                            Case "MODULIIN"
                                If Not LoadInModules(node) Then
                                    Defaults()
                                    Exit Function
                                End If
                            Case "MODULIOUT"
                                If Not LoadOutModules(node) Then
                                    Defaults()
                                    Exit Function
                                End If
                            Case "INSERITORI"
                                If Not LoadInseritori(node) Then
                                    Defaults()
                                    Exit Function
                                End If
                            Case "MODULIAUDIO"
                                If Not LoadAudioModules(node) Then
                                    Defaults()
                                    Exit Function
                                End If
                            Case "MODULIESTERNI"
                                If Not LoadExternalModules(node) Then
                                    Defaults()
                                    Exit Function
                                End If
                        End Select
                    Next node
                    ' Reached only when every child element has been handled without an exception.
                    ' Only then is the flag cleared and True returned.
                    NeedLoadVars = False
                    LoadVarFromXml = True
                Catch ex As Exception
                    ' After an exception, the object keeps whatever was parsed before the failing
                    ' element. NeedLoadVars stays True, so the next call tries again, and the
                    ' method returns False.
                    lastOpen = ex.Message
                End Try
            End If
        Else
            ' No parse was needed, so the current in-memory values count as loaded.
            LoadVarFromXml = True
        End If
    End Function

    '==========================================================================================
    ' Función Publica para carar el objeto desde un fichero 
    '==========================================================================================
    Public Function Load(ByVal fullpath As String) As Boolean
        Dim retval As Boolean = False
        ' xDoc is replaced before the file is checked. A missing file leaves an empty document,
        ' and the earlier document is lost.
        xDoc = New XmlDocument
        ' fullpath is a folder, and the file name is fixed. For example, a folder F is read from
        ' F\Config.XML.
        Dim filename = Path.Combine(fullpath, "Config.XML")
        If IO.File.Exists(filename) Then        ' Si existe el grupo...
            ' Parse errors from XmlDocument.Load are not caught here and reach the caller.
            xDoc.Load(filename)
            If xDoc.HasChildNodes Then          ' Y tiene elementos de grupo
                ' Only top-level nodes are examined, so the XML declaration is passed over and the
                ' PLANT element is matched by name.
                For Each c As XmlNode In xDoc.ChildNodes
                    If c.Name = ObjectType Then     ' Comprobamos que es un grupo, y si es así (debería...
                        If c.Attributes("Name") IsNot Nothing Then  ' tener el atributo Nombre)...
                            Name = c.Attributes("Name").Value
                            ' Only the name is read now. The rest is parsed later by
                            ' LoadVarFromXml when the flag is seen.
                            NeedLoadVars = True
                            Return True
                        End If
                    End If
                Next
            End If
        End If
        ' Reached when the file is missing, or when no PLANT element with a Name attribute exists.
        ' The result is then False.
        Load = retval
    End Function

    '==========================================================================================
    ' Función Publica para guardar el objeto (cualquier cambio en el Xml) 
    ' El fichero xml se guarda a través de un fichero temporal con copia de seguridad de la versión
    ' anterior (si existe).
    '========================================================================================== 
    Public Function Save(ByVal fullpath As String, Optional ByVal nfile As String = "") As Boolean
        ' Save writes xDoc exactly as it is. This class copies no property values into the
        ' document, so values changed through the setters appear in the file only if they were
        ' also put into xDoc.
        Dim xmlFileName As String
        Dim preerrormsg As String = String.Empty
        Save = False
        Try
            LastFolderName = fullpath
            Dim TempFileName As String = Path.Combine(LastFolderName, "Temp.Xml")
            ' The temporary file always has the same name in the target folder, so a second save
            ' into the same folder overwrites it first.
            xDoc.Save(TempFileName)
            If nfile = "" Then
                LastXmlFileName = "Config.XML"
            Else
                LastXmlFileName = nfile
            End If
            xmlFileName = Path.Combine(LastFolderName, LastXmlFileName)
            ' File.Replace needs an existing destination file, so an empty one is created first
            ' for a brand-new plant folder. The Using block closes it right away so the replace
            ' can open it.
            If Not File.Exists(xmlFileName) Then
                Using fs As FileStream = IO.File.Create(xmlFileName)
                End Using
            End If
            ' For a folder F and no file name, Temp.Xml replaces F\Config.XML, and the previous
            ' content is kept as F\Config.XML.bck. The temporary file no longer exists afterwards.
            IO.File.Replace(TempFileName, xmlFileName, xmlFileName + ".bck")
            Updated = False
            ' Forces the next LoadVarFromXml to reparse the saved document, so the properties
            ' match what was written.
            NeedLoadVars = True
            Return True
        Catch ex As Exception
            ' Any failure, such as xDoc being Nothing or an I/O error, is swallowed, and Save
            ' returns False. The message is only kept locally.
            preerrormsg = ex.Message
        End Try
    End Function
    '==========================================================================================
    ' Funciones Públicas para el objeto. (Crea el xmlDocument la estrucutra basica del objeto.)
    '========================================================================================== 
    Public Function CreateXmlFrame(ByVal name As String) As XmlNode
        Dim xNode As XmlNode
        Dim xAttribute As XmlAttribute
        ' Any document loaded earlier is dropped. NeedLoadVars is not changed here.
        xDoc = New XmlDocument          ' Inicializamos el xml document.
        xDoc.RemoveAll()
        ' Create XML Declaration
        Dim xDeclaration As XmlDeclaration = xDoc.CreateXmlDeclaration("1.0", "UTF-8", "no")
        ' Add XML Declaration to xmldocument
        xDoc.AppendChild(xDeclaration)
        ' Create Node nodo type en la ra’z del documento
        xNode = xDoc.CreateNode(XmlNodeType.Element, ObjectType, "")
        ' The root gets only the Name attribute. No CENTRALE element is added, so LoadVarFromXml
        ' on this document finds nothing to parse until the caller adds one under the returned
        ' node.
        xAttribute = xDoc.CreateAttribute("Name")
        xAttribute.Value = name
        xNode.Attributes.Append(xAttribute)
        xDoc.AppendChild(xNode)
        ' The root element is returned so the caller can append child elements directly to the new
        ' document.
        Return xNode
    End Function
    ''' <summary>
    ''' Builds the frame using the current Name, which may still be empty for an object made with
    ''' the parameterless constructor.
    ''' </summary>
    Public Function CreateXmlFrame() As XmlNode
        Return CreateXmlFrame(Name)
    End Function
End Class
