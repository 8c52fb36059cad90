' Builds a panel of stacked rows from a DataTable, each row a centred textbox holding the value
' field with a label holding the label field to its right. Each write-only property stores its
' setting and calls Create, which returns without doing anything until the table and all three
' field names are set. Each rebuild clears the panel first, so the properties can be set in any
' order, and a later change (such as the width) redraws the whole list. The Resize handler keeps
' the panel inset 3 pixels inside the form. Any error during the build is passed to LogError.
Partial Class TextboxList 
    Private DatTbl As DataTable = Nothing
    Private KeyFld As String = ""
    Private LblFld As String = ""
    Private EdtFld As String = ""
    Private EdtWdth As Integer = 100

    Friend Sub New()
        InitializeComponent()
    End Sub

    Private Sub TextboxList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        panTextBoxList.Dock = DockStyle.None
        panTextBoxList.Top = 3
        panTextBoxList.Left = 3
        ' The 3-pixel inset on both sides takes 6 from each dimension, so a 300-pixel client
        ' height gives a 294-pixel panel.
        panTextBoxList.Height = Me.ClientSize.Height - 6
        panTextBoxList.Width = Me.ClientSize.Width - 6

    End Sub


    Friend WriteOnly Property DataSource() As DataTable
        Set(ByVal value As DataTable)
            DatTbl = value
            Create()
        End Set
    End Property

    Friend WriteOnly Property KeySource() As String
        Set(ByVal value As String)
            KeyFld = value
            Create()
        End Set
    End Property

    Friend WriteOnly Property LabelSource() As String
        Set(ByVal value As String)
            LblFld = value
            Create()
        End Set
    End Property

    Friend WriteOnly Property ValueSource() As String
        Set(ByVal value As String)
            EdtFld = value
            Create()
        End Set
    End Property

    Friend WriteOnly Property TextBoxWidth() As Integer
        Set(ByVal value As Integer)
            EdtWdth = value
            Create()
        End Set
    End Property

    Private Sub Create()
On Error GoTo eTrap

        ' An empty field name counts as unset, so the build waits until all four settings are
        ' present.
        If DatTbl Is Nothing Then Return
        If KeyFld = "" Then Return
        If LblFld = "" Then Return
        If EdtFld = "" Then Return

        Dim YPos As Integer = 0
        Dim dRow As DataRow
        Dim txtD As TextBox
        Dim lblD As Label

        ' Disposing a control takes it out of the panel's Controls collection, so removing index 0
        ' each time empties the panel.
        Do While panTextBoxList.Controls.Count > 0
            panTextBoxList.Controls(0).Dispose()
        Loop

        For Each dRow In DatTbl.Rows
            txtD = New TextBox
            ' Control names come from the key field, so rows with equal keys get equal names.
            txtD.Name = "txt" & dRow.Item(KeyFld).ToString
            With txtD
                .Top = YPos
                .Left = 0
                .Height = 20
                .Width = EdtWdth
                .TextAlign = HorizontalAlignment.Center
                .Text = dRow.Item(EdtFld).ToString
            End With

            lblD = New Label
            lblD.Name = "lbl" & dRow.Item(KeyFld).ToString
            With lblD
                .AutoSize = False
                .Top = YPos
                .Left = txtD.Left + txtD.Width + 2
                .Height = 20
                ' With a 300-pixel panel and the default width of 100, the label starts at 102 and
                ' is 180 pixels wide.
                .Width = panTextBoxList.ClientSize.Width - EdtWdth - 20
                .TextAlign = ContentAlignment.MiddleLeft
                .Text = dRow.Item(LblFld).ToString
            End With

            panTextBoxList.Controls.Add(txtD)
            panTextBoxList.Controls.Add(lblD)

            ' Each row is 22 pixels below the one before it, giving tops of 0, 22, 44 and so on.
            YPos += txtD.Height + 2
        Next dRow

        Exit Sub
eTrap:
        Call LogError("TextBoxList.Create Line " & Err.Erl, Err.Number, Err.Description, True)
    End Sub

End Class
