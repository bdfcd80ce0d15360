using System;
using Syvafen.Fenix.Utilities.Text;
using Xunit;

public class TextBuilderTests
{
    [Fact]
    public void BuildsIndentedReportText()
    {
        TextBuilder text = new TextBuilder();
        text.AppendLine("Chyba");
        text.AppendParagraph("prvni" + Environment.NewLine + "druhy", 1);
        text.AppendNewLine();
        text.AppendSeparatedValues(", ", 1, "b", 3.5m);
        text.AppendSpace();
        text.AppendNameValue("x", DBNull.Value);

        string nl = Environment.NewLine;
        Assert.Equal("Chyba" + nl + "\tprvni" + nl + "\tdruhy" + nl + "1, b, 3" + (3.5m).ToString().Substring(1) + " x = Null", text.ToString());
        text.Clear();
        Assert.True(text.IsEmpty());
    }

    [Fact]
    public void OptionalPartsGetTheDelimiterOnlyBetweenNonBlankParts()
    {
        TextBuilder text = new TextBuilder();
        text.AppendOptionalPartsDelimited("  ", " - ", "druha");
        text.AppendOptionalPartsDelimited("prvni", " - ", "druha");
        Assert.Equal("druha" + Environment.NewLine + "prvni - druha", text.ToString());
    }

    [Fact]
    public void WhitespaceCountsAsBlank()
    {
        Assert.True(StringRoutines.IsBlank(" \t"));
        Assert.True(StringRoutines.IsBlank(null));
        Assert.True(StringRoutines.IsNotBlank(" a "));
    }
}
