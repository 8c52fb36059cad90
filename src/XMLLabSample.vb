' Reads lab feed-analysis samples from an XML file. IsValid screens the file's first text line for
' a UTF-8 XML declaration. Constructing Version10 loads the file and walks its nodes recursively,
' and each Sample_Data element with children becomes one Collection of iKeyValue entries appended
' to LabSampleData. Analysis element names are mapped to the program's field names, while the NDF
' and sugar values are held until all children are read and then chosen by priority. Each sample
' also gets fixed defaults and the lab name from the latest Lab_Name element read before it.
Imports System.Xml
Friend Module XMLLabSample
    Friend Function IsValid(ByVal FileTxt() As String) As Boolean
        On Error GoTo err_Handler

        ' Both sides are lowercased, so letter case does not matter, but the declaration must
        ' appear on the first line with double quotes and UTF-8; an empty array gives False.
        IsValid = False

        '<?xml version="1.0" encoding="UTF-8"?>
        If FileTxt.Length > 0 AndAlso FileTxt(0).ToString.ToLower.Contains("<?xml version=""1.0"" encoding=""UTF-8""?>".ToLower) Then
            IsValid = True
        End If
        Exit Function
err_Handler:
        ' Any error is logged and the file is reported as not valid.
        LogError("LabSampleImport.XMLLabSample.IsValid Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function

    ''' <summary>
    ''' Results accumulate in LabSampleData. Data is the collection for the sample being read and is
    ''' replaced for each sample, while LabName carries over from one sample to the next until
    ''' another Lab_Name element is met.
    ''' </summary>
    Friend Class Version10
        Friend LabSampleData As New List(Of Collection)
        Private LabName As String = ""
        Private Data As New Collection
        ''' <summary>
        ''' All parsing happens in the constructor; a missing or malformed file is logged and leaves
        ''' LabSampleData empty.
        ''' </summary>
        Friend Sub New(ByVal ImportFile As String)
            On Error GoTo err_Handler
            Dim doc As XmlDocument = New XmlDocument()
            doc.Load(ImportFile)
            ReadXML(doc.DocumentElement)
            Exit Sub
err_Handler:
            LogError("LabSampleImport.XMLLabSample.Version10 Line " & Err.Erl, Err.Number, Err.Description, True)
        End Sub

        ''' <summary>
        ''' Walks depth-first, first child then next sibling. Every sibling adds a stack frame, so
        ''' nesting depth grows with the number of samples. A non-element node such as a comment is
        ''' skipped and the walk goes on to its later siblings.
        ''' </summary>
        Friend Sub ReadXML(ByVal myElement As XmlNode)
            ' An error logged here ends this call, so the current node's children and its later
            ' siblings reached from this frame are not visited.
            On Error GoTo err_Handler
            Dim SecR As XmlNode, SecName As String, SecVal As String
            If TypeOf myElement Is XmlElement Then
                If myElement.Name.ToLower = "Lab_Name".ToLower Then
                    ' An XmlElement's Value is Nothing in System.Xml, so the name normally comes
                    ' from the element's Value attribute; without that attribute, LabName stays
                    ' Nothing.
                    LabName = myElement.Value
                    If LabName Is Nothing Then
                        If myElement.Attributes.Count > 0 Then
                            If Not myElement.Attributes.GetNamedItem("Value") Is Nothing Then
                                LabName = myElement.Attributes.GetNamedItem("Value").Value
                            End If
                        End If
                    End If
                End If

                If myElement.Name.ToLower = "Sample_Data".ToLower And myElement.HasChildNodes Then
                    ' Each sample gets a new collection, so entries already stored in
                    ' LabSampleData are not shared with the next sample.
                    InitData()
                    ' These hold values that are stored only after every child has been read,
                    ' since which one wins depends on which alternatives are present.
                    Dim NDF As String = ""
                    Dim aNDF As String = ""
                    Dim FS As String = ""
                    Dim WSC As String = ""
                    Dim ESC As String = ""

                    Data.Add(New iKeyValue("LabName", LabName), "LabName")
                    For Each SecR In myElement.ChildNodes ' main children.  Does not process attributes.
                        SecName = ""
                        ' Element children always have a Name, so the element name is the source
                        ' key; text or comment children get names such as #text and fall to Case
                        ' Else.
                        If Not SecR.Name Is Nothing Then SecName = SecR.Name Else If Not SecR.Attributes.GetNamedItem("Name") Is Nothing Then SecName = SecR.Attributes.GetNamedItem("Name").Value
                        SecVal = ""
                        ' Child elements likewise have no Value, so the value comes from their
                        ' Value attribute or stays empty when that attribute is missing.
                        If Not SecR.Value Is Nothing Then SecVal = SecR.Value Else If Not SecR.Attributes.GetNamedItem("Value") Is Nothing Then SecVal = SecR.Attributes.GetNamedItem("Value").Value
                        ' Names are compared in lower case, so element names match in any case; a
                        ' name mapped to an empty string, including NPN, TDN and any unlisted
                        ' name, is dropped.
                        Select Case SecName.ToLower
                            ' Apostrophes are removed from the client reference value.
                            Case "Name".ToLower : SecName = "ClientRef" : SecVal = SecVal.Replace("'", "")
                            Case "Desc_1".ToLower : SecName = "FeedName"
                            Case "Sample_No".ToLower : SecName = "FeedRef"
                            Case "DM".ToLower : SecName = "DMPct"
                            Case "CP".ToLower : SecName = "CPPct"
                            Case "SP_CP".ToLower : SecName = "SIPPct"
                            Case "NPN".ToLower : SecName = ""
                            ' NDF, aNDF and the three sugar forms are held back here and resolved
                            ' after the loop.
                            Case "NDF".ToLower : SecName = "" : NDF = SecVal
                            Case "ADICP".ToLower : SecName = "ADICPPct"
                            Case "NDICP".ToLower : SecName = "NDICPPct"
                            Case "RDP_CP".ToLower : SecName = "RDPPct"
                            Case "RUP_CP".ToLower : SecName = "RUPPct"
                            Case "NFC".ToLower : SecName = "NFCPct"
                            Case "Acetic".ToLower : SecName = "AcetateAmt"
                            Case "Propionic".ToLower : SecName = "PropionateAmt"
                            Case "Butyric".ToLower : SecName = "ButyrateAmt"
                            Case "Sugar".ToLower : SecName = "" : FS = SecVal
                            Case "Sugar_WSC".ToLower : SecName = "" : WSC = SecVal
                            Case "Sugar_ESC".ToLower : SecName = "" : ESC = SecVal
                            Case "Starch".ToLower : SecName = "StarchPct"
                            Case "ADF".ToLower : SecName = "ADFPct"
                            Case "aNDF".ToLower : SecName = "" : aNDF = SecVal
                            Case "Lignin".ToLower : SecName = "LigninPct"

                            Case "Met".ToLower : SecName = "MetPct"
                            Case "Lys".ToLower : SecName = "LysPct"
                            Case "Arg".ToLower : SecName = "ArgPct"
                            Case "Thr".ToLower : SecName = "ThrPct"
                            Case "Leu".ToLower : SecName = "LeuPct"
                            Case "Ile".ToLower : SecName = "IlePct"
                            Case "Val".ToLower : SecName = "ValPct"
                            Case "His".ToLower : SecName = "HisPct"
                            Case "Phe".ToLower : SecName = "PhePct"
                            Case "Trp".ToLower : SecName = "TrpPct"

                            Case "Fat_EE".ToLower : SecName = "FatPct"
                            Case "FFA".ToLower : SecName = "FattyAcidPct"

                            Case "C120".ToLower : SecName = "C120Pct"
                            Case "C140".ToLower : SecName = "C140Pct"
                            Case "C160".ToLower : SecName = "C160Pct"
                            Case "C161".ToLower : SecName = "C161Pct"
                            Case "C180".ToLower : SecName = "C180Pct"
                            Case "C181".ToLower : SecName = "C181Pct"
                            Case "C182".ToLower : SecName = "C182Pct"
                            Case "C183".ToLower : SecName = "C183Pct"
                            Case "OtherFA".ToLower : SecName = "FatOPct"

                            Case "Ash".ToLower : SecName = "AshPct"
                            Case "Ca".ToLower : SecName = "CaPct"
                            Case "P".ToLower : SecName = "PPct"
                            Case "Mg".ToLower : SecName = "MgPct"
                            Case "K".ToLower : SecName = "KPct"
                            Case "S".ToLower : SecName = "SPct"
                            Case "Na".ToLower : SecName = "NaPct"
                            Case "Cl".ToLower : SecName = "ClPct"
                            Case "Fe".ToLower : SecName = "FeRat"
                            Case "Zn".ToLower : SecName = "ZnRat"
                            Case "Cu".ToLower : SecName = "CuRat"
                            Case "Mn".ToLower : SecName = "MnRat"
                            Case "Se".ToLower : SecName = "SeRat"
                            Case "Co".ToLower : SecName = "CoRat"
                            Case "I".ToLower : SecName = "IRat"
                            Case "VitAIUkg".ToLower : SecName = "VitARat"
                            Case "VitDIUkg".ToLower : SecName = "VitDRat"
                            Case "VitEIUkg".ToLower : SecName = "VitERat"
                            Case "T2tox".ToLower : SecName = "T2Rat"

                            Case "NELMcalkg".ToLower : SecName = "NelEnr"
                            Case "NEMMcalkg".ToLower : SecName = "NemEnr"
                            Case "NEGMcalkg".ToLower : SecName = "NegEnr"

                            Case "TDN".ToLower : SecName = "" ' Not comp but should not be imported
                            Case Else : SecName = ""
                        End Select
                        ' A child is stored only with a mapped name and a non-empty value other
                        ' than "-1"; when a name repeats, the first value is kept.
                        If SecName.Length > 0 And SecVal.Length > 0 And SecVal <> "-1" Then If Not Data.Contains(SecName) Then Data.Add(New iKeyValue(SecName, SecVal), SecName)
                    Next

                    'Have to set NDF after everything else is done.
                    If aNDF.Length > 0 Then
                        ' aNDF takes priority over NDF, e.g. aNDF 42.1 with NDF 44.0 stores NDFPct
                        ' 42.1.
                        Data.Add(New iKeyValue("NDFPct", aNDF), "NDFPct")
                    ElseIf NDF.Length > 0 Then
                        Data.Add(New iKeyValue("NDFPct", NDF), "NDFPct")
                    End If
                    'Set Sample Sugar
                    '17. Sugar - Have to add to sugar
                    '18. Starch - Have to add
                    '19. Sugar_WSC - Have to add
                    '20. Sugar_ESC - Have to add
                    If FS.Length > 0 Then
                        ' Sugar priority is plain Sugar, then Sugar_ESC, then Sugar_WSC; the first
                        ' non-empty one becomes SugarPct.
                        Data.Add(New iKeyValue("SugarPct", FS), "SugarPct")
                    ElseIf ESC.Length > 0 Then
                        Data.Add(New iKeyValue("SugarPct", ESC), "SugarPct")
                    ElseIf WSC.Length > 0 Then
                        Data.Add(New iKeyValue("SugarPct", WSC), "SugarPct")
                    End If
                    If Data.Count > 1 Then
                        ' ConvData runs once per sample, just before the collection is appended to
                        ' LabSampleData.
                        ConvData()
                        LabSampleData.Add(Data)
                    End If
                End If

                ' Children are walked even below a Sample_Data element that was just processed, so
                ' a Lab_Name nested there would update LabName for later samples.
                If myElement.HasChildNodes Then ReadXML(myElement.FirstChild)
            End If
            If Not myElement.NextSibling Is Nothing Then ReadXML(myElement.NextSibling)
            Exit Sub
err_Handler:
            LogError("LabSampleImport.XMLLabSample.Version10.ReadXML Line " & Err.Erl, Err.Number, Err.Description, True)
        End Sub

        ''' <summary>
        ''' Starts a new sample with the logged-in user, feed source "Lab", FeedMixed "0", an empty
        ''' MixRef and MillRef "All".
        ''' </summary>
        Private Sub InitData()
            On Error GoTo err_Handler
            '1. Add Defaults
            Data = New Collection
            If Not Data.Contains("LogUser") Then Data.Add(New iKeyValue("LogUser", User.LoginUser), "LogUser")
            If Not Data.Contains("FeedSource") Then Data.Add(New iKeyValue("FeedSource", "Lab"), "FeedSource")
            If Not Data.Contains("FeedMixed") Then Data.Add(New iKeyValue("FeedMixed", "0"), "FeedMixed")
            If Not Data.Contains("MixRef") Then Data.Add(New iKeyValue("MixRef", ""), "MixRef")
            If Not Data.Contains("MillRef") Then Data.Add(New iKeyValue("MillRef", "All"), "MillRef")
            Exit Sub
err_Handler:
            LogError("LabSampleImport.XMLLabSample.Version10.InitData Line " & Err.Erl, Err.Number, Err.Description, True)
        End Sub

        Private Sub ConvData()
            'Does not appear anything needs to be done.
            On Error GoTo err_Handler
            Exit Sub
err_Handler:
            LogError("LabSampleImport.XMLLabSample.Version10.ConvData Line " & Err.Erl, Err.Number, Err.Description, True)
        End Sub

    End Class
End Module
