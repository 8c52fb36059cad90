''' <summary>
''' Keeps shared feed source, type and class definitions, and provides two feed helpers. NextFeedRef
''' finds a feed reference that is not yet used by probing the matching table with numbered
''' suffixes. ImportFeed reads a tab-separated feed file block by block and adds each block as a new
''' SetFeeds row. Both helpers log errors through LogError and return a fallback value rather than
''' raising.
''' </summary>
Module Feed
    Friend FeedSources As New FeedSourceDefs
    Friend FeedTypes As New FeedTypeDef
    Friend FeedClasses As New FeedClassDef

    ''' <summary>
    ''' Ration and Mix lookups are limited to their parent through ParentID, while Sample and Feed
    ''' lookups check the whole table. For example, if "Hay" and "Hay 1" both exist, the result is
    ''' "Hay 2".
    ''' </summary>
    Friend Function NextFeedRef(ByVal FeedRef As String, Optional ByVal FieldSource As eFieldSource = eFieldSource.Feed, Optional ByVal ParentID As Integer = 0) As String
        On Error GoTo ExceptionsHandlerML
        Dim A As Integer
        Dim T As String
        Dim Tbl As String = "SetFeeds"
        Dim TM As String = ""
        Select Case FieldSource
            Case Is = eFieldSource.Ration
                Tbl = "RatFeeds"
                TM = " AND RationID=" & ParentID
            Case Is = eFieldSource.Mix
                Tbl = "MixFeeds"
                TM = " AND MixID=" & ParentID
            Case Is = eFieldSource.Sample
                Tbl = "SetSamples"
            Case Else
                Tbl = "SetFeeds"
        End Select
        A = 0
        T = FeedRef
        ' Each pass sends one query, and single quotes are doubled so the reference stays inside
        ' the SQL literal.
        Do While Repository.ActiveRep.Database.DataView("SELECT * FROM " & Tbl & " WHERE FeedRef='" & T.ToString.Replace("'", "''") & "'" & TM).Count > 0
            A += 1
            T = FeedRef & " " & A.ToString
        Loop
        Return T
ExceptionsHandlerML:
        LogError("Feed.NextFeedRef Line " & Err.Erl, Err.Number, Err.Description, True)
        ' On any error the suffix " 0" is added without checking the table.
        Return FeedRef & " 0"
    End Function
    ''' <summary>
    ''' Returns False when the dialog is cancelled, the file is empty, the header is wrong, or an
    ''' error occurs, and True otherwise.
    ''' </summary>
    Friend Function ImportFeed() As Boolean
        On Error GoTo ExceptionsHandlerML
        Dim Fd As OpenFileDialog
        Dim CV As New Collection
        Dim FN As String = ""
        Dim FR As String = ""
        Dim iK As iKeyValue
        Dim Db As intDataBind
        Dim DN As DataRow

        Fd = New OpenFileDialog
        Fd.InitialDirectory = Repository.LocalRep.DataFolder
        Fd.Filter = "Feed Files (*.ncf)|*.ncf|All Files (*.*)|*.*"
        Fd.ShowDialog(mdiMain)
        FN = Fd.FileName.ToString
        If FN.ToString.Length = 0 Then Exit Function
        If System.IO.File.Exists(FN) Then
            Dim Dta() As String = System.IO.File.ReadAllLines(FN, System.Text.Encoding.Default)
            If Dta.Length = 0 Then Exit Function
            ' The first line must read "FEEDS FILE", ignoring case and surrounding spaces.
            If Dta(0).Trim.ToString.ToUpper <> "FEEDS FILE" Then
                MsgBox(Translate("Error.File.Invalid", "", False), , Translate("Title.Invalid", "", False))
                Exit Function
            Else ' Start reading
                For Each DL As String In Dta
                    If DL.Trim.ToString.Length > 0 Then
                        If InStr(DL, vbTab) > 0 Then
                            ' The key is the text before the first tab and the value is the text
                            ' after it. A repeated key within one block makes Collection.Add
                            ' throw, so the import stops and returns False.
                            iK = New iKeyValue(DL.Split(vbTab)(0).ToString, DL.Split(vbTab)(1).ToString)
                            CV.Add(iK, iK.Key)
                            If iK.Key.ToUpper = "FEEDREF" Then FR = iK.Value
                        End If
                        ' "END FEED" closes a block. A row is inserted only if a FEEDREF was seen,
                        ' and the collected values are cleared either way so the next block starts
                        ' empty.
                        If DL.Trim.ToString.ToUpper = "END FEED" Then
                            If FR.ToString.Length > 0 And CV.Count > 0 Then
                                Db = Repository.ActiveRep.Database.DataBind("SELECT * FROM SetFeeds WHERE FeedRef='" & FR.ToString.Replace("'", "''") & "'")
                                DN = Db.Insert
                                For Each dcl As DataColumn In DN.Table.Columns
                                    ' LOGUSER always takes the current login user, whatever the
                                    ' file says.
                                    If dcl.ColumnName.ToString.ToUpper = "LOGUSER" Then
                                        DN(dcl.ColumnName) = User.LoginUser
                                    Else
                                        If CV.Contains(dcl.ColumnName) Then
                                            With CType(CV.Item(dcl.ColumnName.ToUpper), iKeyValue)
                                                ' "$vbCrLf$" markers in the file are turned back
                                                ' into line breaks.
                                                DN(.Key) = .Value.Replace("$vbCrLf$", vbCrLf)
                                            End With
                                        End If
                                    End If
                                Next
                                DN("FeedID") = -1
                                Db.Save()
                                Db.Dispose()
                                Db = Nothing
                                FR = ""
                                CV.Clear()
                            Else
                                FR = ""
                                CV.Clear()
                            End If
                        End If
                    End If
                Next
            End If
        End If
        Return True
ExceptionsHandlerML:
        LogError("Feed.ImportFeed Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function
End Module
