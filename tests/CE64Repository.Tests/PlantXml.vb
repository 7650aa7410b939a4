Imports System.Xml
Imports CE64Repository

''' <summary>
''' Writes a plant the way 003 does when it saves one: the repository gives the PLANT frame
''' (CE64Plant.CreateXmlFrame), the panel hangs its CENTRALE element under it, and each part of the
''' panel appends its own element, with the children that 003's SaveXml writers put there
''' (CArea.SaveXml, CModuloInOut.SaveXml, CMicrofono.SaveXml, CModuloEsterno.SaveXml).
''' </summary>
Friend Module PlantXml

    ''' <summary>
    ''' The element is created through the parent's OwnerDocument with an empty namespace, so the
    ''' parent must be a node inside a document. Text is set only when it is given: Nothing leaves
    ''' an empty element, as the list containers such as AREE need, while "" still sets InnerText.
    ''' The new node is returned so that calls can nest.
    ''' </summary>
    Friend Function Child(ByVal parent As XmlNode, ByVal name As String, Optional ByVal text As String = Nothing) As XmlNode
        Dim node As XmlNode = parent.OwnerDocument.CreateNode(XmlNodeType.Element, name, "")
        If text IsNot Nothing Then node.InnerText = text
        parent.AppendChild(node)
        Return node
    End Function

    ''' <summary>
    ''' The CENTRALE element with the header fields CE64Plant reads, and the list containers.
    ''' </summary>
    Friend Function AddCentrale(ByVal frame As XmlNode, ByVal nome As String, ByVal descrizione As String,
                                ByVal modello As CE64Plant.Model, ByVal indirizzo As String, ByVal citta As String) As XmlNode
        Dim centrale As XmlNode = Child(frame, "CENTRALE")
        ' The model goes in as the enum's integer value, and the load test expects it back as the
        ' same enum member.
        Child(centrale, "MODELLO", CInt(modello).ToString())
        Child(centrale, "IDChar", "C")
        Child(centrale, "Nome", nome)
        Child(centrale, "Descrizione", descrizione)
        Child(centrale, "Indirizzo", indirizzo)
        Child(centrale, "Citta", citta)
        ' These four header values are fixed, and no test in these files reads them back.
        Child(centrale, "TelCliente", "0521000000")
        Child(centrale, "FirmWare", "4.10")
        Child(centrale, "SchedaRTC", "1")
        Child(centrale, "Opzioni", "3")
        Return centrale
    End Function

    ''' <summary>As CArea.SaveXml writes one AREA (every child, in its order).</summary>
    Friend Sub AddArea(ByVal aree As XmlNode, ByVal numero As Short, ByVal nome As String, ByVal definita As Boolean)
        Dim a As XmlNode = Child(aree, "AREA")
        Child(a, "IDChar", "A")
        Child(a, "Nome", nome)
        Child(a, "Descrizione", "Area " & numero.ToString())
        Child(a, "CodiceConferma", "123")
        ' Booleans go through Boolean.ToString, so the text is "True" or "False".
        Child(a, "Definita", definita.ToString())
        Child(a, "HaAreeComuni", False.ToString())
        Child(a, "Numero", numero.ToString())
        ' The CShort and CByte casts do not change the text that is written. The load test
        ' compares several of these numbers, such as 3, 180, 120 and 20, against what it reads
        ' back.
        Child(a, "MaxAllarmiLinea", CShort(3).ToString())
        Child(a, "RitMancRete", CShort(30).ToString())
        Child(a, "TempoAttivazione", CShort(180).ToString())
        Child(a, "MassimoStraordinario", CShort(60).ToString())
        Child(a, "KeyNumTentativi", CShort(5).ToString())
        Child(a, "KeyLockTime", CShort(90).ToString())
        Child(a, "RemNumTentativi", CShort(4).ToString())
        Child(a, "RemLockTime", CShort(120).ToString())
        Child(a, "Opzioni", CShort(7).ToString())
        Child(a, "Dipendenza", CByte(2).ToString())
        Child(a, "UMRitMancRete", CByte(1).ToString())
        ' 4294967296 is 2^32, one more than the largest UInt32, so reading it back checks that the
        ' value survives beyond 32 bits.
        Child(a, "PartAreaComune", 4294967296L.ToString())
        Child(a, "Suoni", CShort(1).ToString())
        Child(a, "TempoAndLinea", CShort(10).ToString())
        Child(a, "FineTempoUscita", CShort(20).ToString())
        Child(a, "TempoISF", CByte(11).ToString())
        Child(a, "TempoRSF", CByte(12).ToString())
        Child(a, "IndCentrale", CByte(30).ToString())
        ' 255 is the largest Byte value, and the load test expects it back unchanged.
        Child(a, "OpzioniDialler", CByte(255).ToString())
    End Sub

    ''' <summary>As CModuloInOut.SaveXml writes an input module (Type &amp;H2: NLinee).</summary>
    Friend Sub AddInModule(ByVal moduli As XmlNode, ByVal numero As Short, ByVal nome As String, ByVal nLinee As Short, ByVal wireless As Boolean)
        ' Input modules are always written as present and not excluded; only the line count and
        ' the wireless flag vary.
        Dim m As XmlNode = Child(moduli, "MODULOIN")
        Child(m, "IDChar", "I")
        Child(m, "Nome", nome)
        Child(m, "Descrizione", "Ingressi " & numero.ToString())
        Child(m, "Numero", numero.ToString())
        Child(m, "NLinee", nLinee.ToString())
        Child(m, "Presente", True.ToString())
        Child(m, "Escluso", False.ToString())
        Child(m, "Wireless", wireless.ToString())
    End Sub

    ''' <summary>As CModuloInOut.SaveXml writes an output module (NUscite).</summary>
    Friend Sub AddOutModule(ByVal moduli As XmlNode, ByVal numero As Short, ByVal nome As String, ByVal nUscite As Short)
        Dim m As XmlNode = Child(moduli, "MODULOOUT")
        Child(m, "IDChar", "O")
        Child(m, "Nome", nome)
        Child(m, "Descrizione", "Uscite " & numero.ToString())
        Child(m, "Numero", numero.ToString())
        Child(m, "NUscite", nUscite.ToString())
        Child(m, "Presente", True.ToString())
        ' Unlike the other writers, an output module is written with Escluso True, so the load
        ' test checks a True value coming back.
        Child(m, "Escluso", True.ToString())
        Child(m, "Wireless", False.ToString())
    End Sub

    ''' <summary>As CMicrofono.SaveXml writes one MODULOAUDIO.</summary>
    Friend Sub AddAudioModule(ByVal moduli As XmlNode, ByVal numero As Short, ByVal nome As String, ByVal area As Byte, ByVal modalita As Byte)
        Dim m As XmlNode = Child(moduli, "MODULOAUDIO")
        Child(m, "IDChar", "M")
        Child(m, "Nome", nome)
        Child(m, "Descrizione", "Microfono " & numero.ToString())
        Child(m, "Numero", numero.ToString())
        ' Area and Modalita are written from Bytes. The conversion test later replaces Area's text
        ' with 300, a value no Byte can hold.
        Child(m, "Area", area.ToString())
        Child(m, "Modalita", modalita.ToString())
        Child(m, "Presente", True.ToString())
        Child(m, "Escluso", False.ToString())
    End Sub

    ''' <summary>As CModuloEsterno.SaveXml writes one MODULOESTERNO (IDChar, then SaveBaseXml).</summary>
    Friend Sub AddExternalModule(ByVal moduli As XmlNode, ByVal numero As Short, ByVal nome As String, ByVal tipo As Byte, ByVal versione As Byte)
        Dim m As XmlNode = Child(moduli, "MODULOESTERNO")
        Child(m, "IDChar", "E")
        Child(m, "Nome", nome)
        ' Here Numero comes before Descrizione, an order that differs from the other module
        ' writers.
        Child(m, "Numero", numero.ToString())
        Child(m, "Descrizione", "Esterno " & numero.ToString())
        Child(m, "Tipo", tipo.ToString())
        Child(m, "Presente", True.ToString())
        Child(m, "Escluso", False.ToString())
        Child(m, "Versione", versione.ToString())
    End Sub

End Module
