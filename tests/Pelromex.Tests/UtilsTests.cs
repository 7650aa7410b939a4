/*
 * Xunit facts for the static helpers in Pelromex.Utils, covering the family a model maps to, the
 * multi-area check, the display names and the grouped-variant predicates; using static lets the
 * helpers be called unqualified.
 */
using Pelromex;
using Xunit;
using static Pelromex.Utils;

public class UtilsTests
{
    [Fact]
    public void EachModelBelongsToItsFamilyAndSpecialistsToNone()
    {
        Assert.Equal(PanelFamily.CE64, GetFamigliaCentrale(PanelModel.CE2N));
        Assert.Equal(PanelFamily.DEFENDER, GetFamigliaCentrale(PanelModel.DEFENDER_HYBRID_WEB));
        Assert.Equal(PanelFamily.CT, GetFamigliaCentrale(PanelModel.CT_PRO));
        // FR_864_PRO maps to no family, and the next line checks FR_832_PRO against Is_SPECIALIST.
        Assert.Equal(PanelFamily.Unknown, GetFamigliaCentrale(PanelModel.FR_864_PRO));
        Assert.True(Is_SPECIALIST(PanelModel.FR_832_PRO));
    }

    [Fact]
    public void OnlyCE64TAndCE16TAreMultiAreaWithinTheirFamily()
    {
        Assert.True(IsCentraleMultiarea(PanelModel.CE64T));
        Assert.True(IsCentraleMultiarea(PanelModel.CE16T));
        Assert.False(IsCentraleMultiarea(PanelModel.SOLUTION16));
        Assert.False(IsCentraleMultiarea(PanelModel.DEFENDER64T));
    }

    [Fact]
    public void ModelNamesAndTheGroupedVariants()
    {
        Assert.Equal("CE2N 416", GetModelloCentraleString(PanelModel.CE2N));
        Assert.Equal("DEFENDER HYBRID WEB", GetModelloCentraleString(PanelModel.DEFENDER_HYBRID_WEB));
        // Unknown gets an empty name rather than null.
        Assert.Equal("", GetModelloCentraleString(PanelModel.Unknown));
        // DEFENDER_WEB is expected to pass Is_DEFENDER64T, while DEFENDER64T itself is expected to
        // fail Is_DEFENDER_HYBRID.
        Assert.True(Is_DEFENDER64T(PanelModel.DEFENDER_WEB));
        Assert.True(Is_DEFENDER_HYBRID(PanelModel.DEFENDER_HYBRID_WEB));
        Assert.False(Is_DEFENDER_HYBRID(PanelModel.DEFENDER64T));
    }
}
