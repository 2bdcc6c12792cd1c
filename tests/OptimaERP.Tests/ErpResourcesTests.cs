/*
 * Checks that the edition-dependent resource texts follow the edition chosen through
 * SetResourceManager. After a switch, the name properties, FormatErpName and ReplaceDefaultErpName
 * use the chosen edition, while keys that edition lacks come from the default edition. The tests
 * also check null results for unknown keys, that only placeholder {0} is accepted, case-sensitive
 * path replacement, that the ERPHR type follows ErpInfo, and that an undefined enum value is
 * refused. xUnit builds a new instance for each test and calls Dispose after it, so each test
 * starts under the default edition.
 */
using System;
using Optima.ERP;
using Xunit;

namespace OptimaERP.Tests
{
    // SetResourceManager is process-wide, so every test puts Optima back when it ends.
    public class ErpResourcesTests : IDisposable
    {
        public void Dispose() => ErpResourceManager.SetResourceManager(ErpType.Optima);

        [Fact]
        public void EachEditionShowsItsOwnNamesAndOptimaTextsForTheRest()
        {
            // Each tuple holds the edition, its expected full name and its expected short name.
            // The short name also replaces the default name's segment inside a path.
            foreach (var (edycja, nazwa, skrot) in new[] { (ErpType.Optima, "ERP Optima", "Optima"), (ErpType.XL, "ERP XL", "XL"), (ErpType.Altum, "ERP Altum", "Altum") })
            {
                ErpResourceManager.SetResourceManager(edycja);
                Assert.Equal(nazwa, ErpResources.ErpName);
                Assert.Equal(skrot, ErpResources.ErpShortName);
                Assert.Equal("Witaj w " + nazwa, ErpResources.FormatErpName("Witaj w {0}"));
                Assert.Equal(@"Dane\" + skrot + @"\Wydruki", ErpResources.ReplaceDefaultErpName(@"Dane\Optima\Wydruki"));
                // Keys the edition lacks fall back to the Optima resources.
                Assert.Equal("Pomoc ERP Optima", ErpResources.HelpName);
                Assert.NotNull(ErpResources.ApplicationLogo);
                // ERPHR reads through the same process-wide manager, so it sees the current
                // edition's short name.
                Assert.Equal(skrot, new ERPHR().GetString("ErpShortName"));
            }
        }

        [Fact]
        public void UnknownKeyGivesNullInEveryEdition()
        {
            // This runs first under the default edition and then under another, so the null result
            // does not depend on the fallback.
            Assert.Null(ErpResourceManager.GetString("NieMaTakiegoKlucza"));
            ErpResourceManager.SetResourceManager(ErpType.XL);
            Assert.Null(ErpResourceManager.GetString("NieMaTakiegoKlucza"));
            Assert.Null(ErpResourceManager.GetObject("NieMaTakiegoKlucza"));
        }

        [Fact]
        public void FormatErpNameAcceptsOnlyPlaceholderZero()
        {
            // Placeholder {1} has no argument, so formatting throws rather than leaving it in
            // place. Escaped braces {{x}} still become a literal {x}.
            Assert.Throws<FormatException>(() => ErpResources.FormatErpName("{0} {1}"));
            Assert.Throws<FormatException>(() => new ERPHR().FormatErpName("{1}"));
            Assert.Equal("{x} ERP Optima", ErpResources.FormatErpName("{{x}} {0}"));
        }

        [Fact]
        public void ReplaceDefaultErpNameLeavesNullEmptyAndOtherCasingAlone()
        {
            ErpResourceManager.SetResourceManager(ErpType.Altum);
            Assert.Null(ErpResources.ReplaceDefaultErpName(null));
            Assert.Equal("", new ERPHR().ReplaceDefaultErpName(""));
            // The match is case-sensitive, and as the next assert shows, it also replaces the name
            // inside a longer word.
            Assert.Equal("OPTIMA optima", ErpResources.ReplaceDefaultErpName("OPTIMA optima"));
            Assert.Equal("AltumX", ErpResources.ReplaceDefaultErpName("OptimaX"));
        }

        [Fact]
        public void ErpHrTypeFollowsErpInfoTypeNotTheResourceManager()
        {
            // Another edition is selected, yet ErpInfo still reports the default edition and
            // GetERPHRType returns 0.
            ErpResourceManager.SetResourceManager(ErpType.XL);
            Assert.True(ErpInfo.IsOptima);
            Assert.Equal(0, new ERPHR().GetERPHRType());
        }

        [Fact]
        public void SetResourceManagerRefusesAValueOutsideTheEnum()
        {
            // (ErpType)3 is outside the enum. The name stays the default's afterwards, so a
            // refused value leaves the previous manager in place.
            Assert.Throws<ArgumentOutOfRangeException>(() => ErpResourceManager.SetResourceManager((ErpType)3));
            Assert.Equal("ERP Optima", ErpResources.ErpName);
        }
    }
}
