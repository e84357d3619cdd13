Imports Cyvofen.MELVAVEL.DataObjects
Imports System.Xml.Serialization

''' <summary>
''' The FldsFlgs.xml payload of one site: its site number, the export stamp and the rates of its
''' tax rate tier (XmlSerializer; TaxRateExport writes it).
''' </summary>
Public Class poSiItemMaintenance
    <XmlAttribute()> Public Property SiteNumber As String
    <XmlAttribute()> Public Property DateTimeStamp As String
    <XmlElement("TaxRate")> Public Property TaxRates As New List(Of poSiTaxRate)

    Public Sub New()
    End Sub

    Public Sub New(ByVal site As Site, ByVal stamp As DateTime)
        SiteNumber = site.SiteNumber
        DateTimeStamp = stamp.ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        If site.TaxRateTier IsNot Nothing Then
            For Each rate As TaxRate In site.TaxRateTier.TaxRates
                TaxRates.Add(New poSiTaxRate With {.Number = rate.TaxRateNumber, .Rate = rate.TaxRateValue})
            Next
        End If
    End Sub
End Class

Public Class poSiTaxRate
    <XmlAttribute()> Public Property Number As Integer
    <XmlAttribute()> Public Property Rate As Decimal
End Class
