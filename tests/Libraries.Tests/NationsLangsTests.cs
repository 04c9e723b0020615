using System.Drawing;
using System.IO;
using System.Linq;
using Evnovo;
using Evnovo.Nations;
using Obterex.LearnJoy;
using Obterex.Langs;
using Xunit;

public class NationsTests
{
    public NationsTests() => TestEnv.Init();

    [Fact]
    public void LooksUpANationByIsoCodeWithItsFlag()
    {
        var nations = NationsManager.Instance.GetNazioniISO();
        DatiNazione ch = nations.Single(n => n.IsoA2 == "CH");
        Assert.Equal(new object[] { 756, "CHE", "SUI", "SUI", "SUI", "Svizzera", "Switzerland", TipoBandiera.Nazione },
                     new object[] { ch.IsoN, ch.IsoA3, ch.IOC, ch.FIFA, ch.IOF, ch.Nome, ch.NomeEN, ch.Tipo });
        Assert.Equal(new Size(22, 14), ch.Bandiera.Size);
        Assert.Equal(new Size(22, 14), DatiNazione.GetBandieraNazione("XX").Size);

        string file = TestEnv.TempFile("ch.png");
        DatiNazione.SalvaFileBandiera(ch, file);
        Assert.True(File.Exists(file));
    }

    [Fact]
    public void UserFlagsOverrideTheEmbeddedOnes()
    {
        Assert.Equal(new Size(10, 6), DatiNazione.GetBandieraNazione("IT").Size);
        Assert.Equal(new Size(10, 6), DatiNazione.GetBandieraNazioneBig("IT").Size);
        Assert.Single(NationsManager.Instance.OverrideFlags);
    }

    [Fact]
    public void RegionsCarryTheirMembershipsAndFollowTheNations()
    {
        var nations = NationsManager.Instance.GetNazioniISO();
        var regions = NationsManager.Instance.GetRegioni();
        Assert.All(regions, r => Assert.Equal(TipoBandiera.Regione, r.Tipo));
        Assert.Contains(regions, r => r.RegioneITA && r.ArgeAlp);
        Assert.DoesNotContain(nations, n => n.RegioneITA || n.ArgeAlp || n.AlpeAdria || n.RegioneESP || n.RegioneGBR);
        Assert.Equal(new Size(22, 14), regions[0].Bandiera.Size);

        var all = NationsManager.Instance.GetAll();
        Assert.Equal(nations.Count + regions.Count, all.Count);
        Assert.Equal(TipoBandiera.Regione, all.Last().Tipo);
    }

    [Fact]
    public void SaveResourceFileCopiesAnEmbeddedFile()
    {
        string file = TestEnv.TempFile("Nations.xml");
        Utils.Instance.SaveResourceFile(typeof(NationsManager).Assembly, "Evnovo.Nations.xml.Nations.xml", file);
        Assert.Contains("A2=\"IT\"", File.ReadAllText(file));
    }
}

public class LangConfigTests
{
    public LangConfigTests() => TestEnv.Init();

    [Fact]
    public void FirstStartMergesTheBundledItalianAndSavesIt()
    {
        var cfg = LangConfig.Instance;
        if (Directory.Exists(cfg.ConfigurationFolder)) Directory.Delete(cfg.ConfigurationFolder, true);
        cfg.Load();
        Assert.Empty(cfg.CurrentConfiguration.Langs);
        Assert.True(cfg.Update());
        cfg.CurrentConfiguration.Program = "IT";
        cfg.Save();

        cfg.Load();
        Assert.Equal("IT", cfg.CurrentConfiguration.Program);
        Assert.Equal("IT", cfg.CurrentConfiguration.Langs.Single().Code);
        Assert.Equal("IT", cfg.CurrentConfiguration.PrintLangs.Single().Code);
        cfg.Update();
        Assert.Single(cfg.CurrentConfiguration.Langs);
    }

    [Fact]
    public void OnlyANewerBundledVersionReplacesAUserEntry()
    {
        var cfg = LangConfig.Instance;
        cfg.CurrentConfiguration = new LangFile();
        cfg.CurrentConfiguration.Langs.Add(new LangData { Type = "program", Code = "IT", Version = "0.9.0.0", Desc = "old" });
        cfg.CurrentConfiguration.PrintLangs.Add(new LangData { Type = "print", Code = "IT", Version = "2.0.0.0", Desc = "mine" });
        cfg.Update();
        Assert.Equal("Italiano", cfg.CurrentConfiguration.Langs.Single().Desc);
        Assert.Equal("mine", cfg.CurrentConfiguration.PrintLangs.Single().Desc);
    }
}

public class LearnJoyTests
{
    [Fact]
    public void CardRecordGivesNumberAndTimedControls()
    {
        // Header, card 300, then control 31 at 13:45:02.50 and the finish (99) at 13:50:00.
        var card = new Card("AA0000012C" + "1F13450232" + "6313500000");
        Assert.Equal(300, card.Number);
        Assert.Equal(2, card.Controls.Count);
        Assert.Equal(31, card.Controls[0].Number);
        Assert.Equal(new System.TimeSpan(0, 13, 45, 2, 500), card.Controls[0].Time);
        Assert.Equal(ControlType.Control, card.Controls[0].Type);
        Assert.Equal(ControlType.Finish, card.Controls[1].Type);
    }
}
