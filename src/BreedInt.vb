''' <summary>
''' Loads every SetBreeds row, ordered by BreedName, into one bound view, and wraps each row in a
''' BreedRec plus an iBreedRec display wrapper held in two parallel lists. Add and Delete change
''' both lists and the bound view together. Save writes each record's edits into its row, sends the
''' queued translation SQL as one batch, then saves the bound view. Dispose clears the lists and the
''' binding, so nothing should be called on the object after it.
''' </summary>
Friend Class BreedInt

    Private _dbBind As intDataBind
 
    Private _UOMInt As UOMInt
  
    Friend Breeds As New List(Of BreedRec)
    Friend BreedDispValues As New List(Of iBreedRec)

    Friend Sub New()
        ' One unit converter is built here and shared by every BreedRec this class creates.
        _UOMInt = New UOMInt(Repository.AmountUOM, Repository.EnergyUOM, Repository.BulkUOM)
        Load()
    End Sub

    Friend Sub Dispose()
        BreedDispValues.Clear()
        BreedDispValues = Nothing
        Breeds.Clear()
        Breeds = Nothing

        _dbBind.Dispose()
        _dbBind = Nothing
    End Sub

    Friend Function Load(Optional ByVal SQLFilter As String = "") As Boolean
        On Error GoTo ehErr

        _dbBind = Repository.ActiveRep.Database.DataBind("SELECT * FROM SetBreeds ORDER BY BreedName")

        For Each Row As System.Data.DataRowView In _dbBind.DataView
            Dim Breed As New BreedRec(_UOMInt, Row)
            Breeds.Add(Breed)
            BreedDispValues.Add(New iBreedRec(Breed, ePropertyName.DispValue))
        Next

        Return True
ehErr:
        LogError("BreedInt.Load Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function

    Friend Function Save() As Boolean
        On Error GoTo ehErr
        mdiMain.Cursor = Cursors.WaitCursor

        Dim updLang As New List(Of String)
        For Each Breed As BreedRec In Breeds
            ' Records with an empty BreedName are skipped, so their edits reach neither the row
            ' nor the translation batch.
            If Breed.Field("BreedName").DataValue.ToString.Length > 0 Then Breed.Update(updLang)
        Next
        ' The translations are written before the breed rows. If this batch raises an error, the
        ' handler runs and _dbBind.Save is not reached.
        Repository.ActiveRep.Database.BatchUpdate("AppTranslations", updLang)

        _dbBind.Save()

        mdiMain.Cursor = Cursors.Default
        Return True
ehErr:
        mdiMain.Cursor = Cursors.Default
        LogError("BreedInt.Save Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function

    Friend Function Add() As Boolean
        On Error GoTo ehErr
        ' The new row belongs to the bound view, so it is stored by the next Save. Its defaults
        ' match those BreedRec gives to null key columns.
        Dim dbRow As DataRowView = _dbBind.DataView.AddNew
        dbRow("BreedType") = "Lactating"
        dbRow("BreedName") = ""
        dbRow("LactationNo") = 1
        Dim Breed As New BreedRec(_UOMInt, dbRow)
        Breeds.Add(Breed)
        BreedDispValues.Add(New iBreedRec(Breed, ePropertyName.DispValue))

        Return True
ehErr:
        LogError("BreedInt.Add Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function

    Friend Function Delete(ByRef Breed As iBreedRec) As Boolean
        On Error GoTo ehErr

        ' The row is only marked deleted; the database changes at the next Save.
        BreedDispValues.Remove(Breed)
        Breeds.Remove(Breed._BreedRec)
        Breed._BreedRec.Delete()
        Return True
ehErr:
        LogError("BreedInt.Delete Line " & Err.Erl, Err.Number, Err.Description, True)
        Return False
    End Function

End Class
