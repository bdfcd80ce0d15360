Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports System.Xml.Serialization
Imports Syvafen.Fenix.MatCSUHlaseni
Imports Xunit

Public Class HlaseniTests
    Private Shared Function Written(record As Object) As XElement
        Dim text As New StringWriter()
        Dim serializer As New XmlSerializer(record.GetType())
        serializer.Serialize(text, record)
        Return XElement.Parse(text.ToString())
    End Function

    <Fact>
    Public Sub ReportRecordsWriteTheirValuesAndOptionalAttributesOnlyWhenSpecified()
        Dim marriage As New SectionOL2026() With {.vykaz_ID = "V1", .DASNA = "20260620", .PRIJMENIZ = "Dvořák", .ZM = "1", .ZMSpecified = True, .lang = "en"}
        Dim older As New Section() With {.PRIJMENIN = "Svobodová", .ZNAKDCZSpecified = True}
        Dim death As New SectionUL() With {.DAUMR = "20261130", .STAT = "CZ"}

        Dim m As XElement = Written(marriage)
        Assert.Equal("SectionOL2026", m.Name.LocalName)
        Assert.Equal({"cz", "V1", "20260620", "Dvořák", "1", "0"},
                     {m.@lang, m.@vykaz_ID, m.@DASNA, m.@PRIJMENIZ, m.@ZM, m.@MATZUJ})
        Assert.Null(m.Attribute("ZNAKDCZ"))
        Assert.Null(m.Attribute("STPRZ"))

        Dim o As XElement = Written(older)
        Assert.Equal("Svobodová", o.@PRIJMENIN)
        Assert.Equal("P", o.@ZNAKDCZ)
        Assert.Null(o.Attribute("ZM"))

        Dim d As XElement = Written(death)
        Assert.Equal("20261130", d.@DAUMR)
        Assert.Null(d.Attribute("STAT"))
        death.STATSpecified = True
        Assert.Equal("CZ", Written(death).@STAT)
    End Sub

    <Fact>
    Public Sub NewHeaderCarriesAGuidTheSourceAndTheTimeItWasPreparedAndKeepsItsSender()
        Dim header As New Header()
        header.Sender = Nothing

        Assert.True(Guid.TryParse(header.ID, Nothing))
        Assert.Equal(HeaderSource, header.Source)
        Assert.Matches("^\d{4}-\d\d-\d\dT\d\d:\d\d:\d\d$", header.Prepared)
        Assert.NotNull(header.Sender)
        Dim x As XElement = Written(header)
        Assert.Equal(header.ID, x.<ID>.Value)
        Assert.Equal("", x.<Sender>.@id)
    End Sub

    <Fact>
    Public Sub ValuesAreFormattedAsTheReportExpects()
        Dim moment As New Date(2024, 3, 5, 7, 8, 9, 500)

        Assert.Equal("2024-03-05T07:08:09", DatumCasFormated(moment))
        Assert.Equal("20240305", DatumFormated(moment))
        Assert.Equal("202403", ObdobiFormated(moment))
        Assert.Equal("00001234", IcoFormated(1234))
        Assert.Equal("123456789", IcoFormated(123456789))
        Dim upper As String = NewGuid(True)
        Assert.Equal(upper.ToUpperInvariant(), upper)
        Assert.True(Guid.TryParse(upper, Nothing))
    End Sub
End Class
