using WELRETRO;
using Xunit;

// Imported templates keep their elements while their sample values are blanked.
public class EPOXMLTests
{
    [Fact]
    public void CLEARVALUESTRING_blanks_leaf_values_and_keeps_the_structure()
    {
        string soap = "<Envelope><Body><GetQuote><customer><id>7</id><name>Ann</name></customer></GetQuote></Body></Envelope>";
        string cleared = new EPOXML().CLEARVALUESTRING(soap);
        Assert.Equal("<Envelope><Body><GetQuote><customer><id></id><name></name></customer></GetQuote></Body></Envelope>", cleared);
    }
}
