Imports Cyvofen.MELVAVEL.DataObjects
Imports System.IO

''' <summary>
''' Writes the concept's item prices to a CSV file in the format ImportItemPrices reads: a header
''' line, then one line per item of each price tier with its ten level prices (0 where a level is
''' not set). Every field is quoted, the import strips the quotes.
''' </summary>
Public Class ExportItemPrices

    Private _CurrentConcept As Concept
    Property CurrentConcept() As Concept
        Get
            Return _CurrentConcept
        End Get
        Set(ByVal value As Concept)
            _CurrentConcept = value
        End Set
    End Property

    Private Sub Browse_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browse_Button.Click
        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "CSV files (*.csv)|*.csv"
            saveFileDialog.Title = "Export Item Prices"
            ' The dialog opens on the path already typed, so the user can adjust it instead of
            ' browsing from scratch.
            saveFileDialog.FileName = txtFilePath.Text
            If saveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtFilePath.Text = saveFileDialog.FileName
        End Using
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A blank or whitespace-only path shows the error and keeps the form open; nothing is
        ' written.
        If txtFilePath.Text.Trim.Length = 0 Then
            lblErrorMessage.Text = "* Please choose the file to export to."
            lblErrorMessage.Visible = True
            Return
        End If
        ' Any exception from writing, such as a bad path or a locked file, shows its message and
        ' keeps the form open. DialogResult is set to OK only after a successful write.
        Try
            WriteCsv(txtFilePath.Text.Trim)
        Catch ex As Exception
            lblErrorMessage.Text = ex.Message
            lblErrorMessage.Visible = True
            Return
        End Try
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub WriteCsv(ByVal path As String)
        Dim lines As New List(Of String)
        lines.Add("PriceTierId,PriceTierName,POSiItemNum,ItemName,Price1,Price2,Price3,Price4,Price5,Price6,Price7,Price8,Price9,Price10")
        ' Disabled tiers are included too, so their prices are exported as well.
        For Each tier As PriceTier In CurrentConcept.GetAllPriceTiersIncludeDisabled()
            For Each itemPrice As ItemPrices In tier.Items
                Dim id As Guid = itemPrice.ItemID
                Dim item As Item = CurrentConcept.Items.Find(Function(x) x.ID = id)
                ' A price entry whose item is not in the concept's Items list writes no line.
                If item Is Nothing Then Continue For
                Dim fields As New List(Of String) From {tier.ID.ToString, tier.Name, item.Number.ToString, item.Name}
                ' Each level from 1 to PriceLevelCount gets one field, and a level missing from
                ' Prices writes "0". With keys 1 and 3 only, Price1 and Price3 carry values and
                ' every other price column is "0".
                For level As Integer = 1 To DataObjects.PriceTier.PriceLevelCount
                    fields.Add(If(itemPrice.Prices.ContainsKey(level), CDbl(itemPrice.Prices(level).Price).ToString, "0"))
                Next
                ' Quotes inside a field are removed, not escaped, so 12"Pizza is written as
                ' "12Pizza". Commas inside names stay within the quotes.
                lines.Add(String.Join(",", fields.ConvertAll(Function(f) ControlChars.Quote & f.Replace(ControlChars.Quote, "") & ControlChars.Quote)))
            Next
        Next
        ' WriteAllLines replaces any existing file at the path.
        File.WriteAllLines(path, lines)
    End Sub

End Class
