using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Web.Script.Serialization;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Impex;
using Xunit;

namespace Impex.Tests
{
    [Collection("engine")]
    public class ExportTests
    {
        public ExportTests()
        {
            TestEnv.Init();
        }

        [Fact]
        public void AlertMonitorJsonHasRaceCompetitorsAndAutomaticAlertTimes()
        {
            DatiGara g = TestEnv.NuovaGara();
            g.AlertTimeMode = AlertTimeMode.Automatic;
            g.AlertTimePercent = 10;
            g.PuntiRadio[32] = "Radio";
            TestEnv.Atleta(g, 1, "Primo", 0, 40).PuntiRadio[32] = new TimeSpan(10, 20, 0);
            TestEnv.Atleta(g, 2, "Secondo", 2, 50).PuntiRadio[32] = new TimeSpan(10, 32, 0);
            DatiAtleta inGara = TestEnv.Atleta(g, 3, "InGara", 5, 0);
            inGara.Situazione = TypeSituazione.GAR;

            Dictionary<string, object> json;
            using (MemoryStream ms = new MemoryStream())
            using (ExportWeb.Instance.FullDataAlert(ms, g, true, true, new TimeSpan(11, 0, 0)))
                json = (Dictionary<string, object>)new JavaScriptSerializer().DeserializeObject(Encoding.UTF8.GetString(ms.ToArray()).TrimStart('\uFEFF'));

            Assert.Equal("Test", ((Dictionary<string, object>)json["race"])["desc"]);
            Assert.Equal("A", ((Dictionary<string, object>)((object[])json["courses"])[0])["name"]);
            object[] radio = (object[])((Dictionary<string, object>)((object[])json["classes"])[0])["radio"];
            // The longest leg to control 32 is 30 minutes and to the finish 20, plus 10 per cent.
            Assert.Equal(new[] { 32, DatiAlertTime.FINISH_ID }, radio.Select(r => Convert.ToInt32(((Dictionary<string, object>)r)["code"])));
            Assert.Equal(new[] { 1980.0, 1320.0 }, radio.Select(r => Convert.ToDouble(((Dictionary<string, object>)r)["time"])));
            Dictionary<string, object>[] atleti = ((object[])json["competitors"]).Cast<Dictionary<string, object>>().ToArray();
            Assert.Equal(new[] { "Primo", "Secondo", "InGara" }, atleti.Select(a => a["surname"]));
            Dictionary<string, object> passaggio = (Dictionary<string, object>)((object[])atleti[0]["radio"])[0];
            Dictionary<string, object> ritardo = (Dictionary<string, object>)((object[])atleti[2]["radio"])[0];
            Assert.Equal(true, passaggio["punch"]);
            Assert.Equal(false, passaggio["alert"]);
            Assert.Equal(false, ritardo["punch"]);
            Assert.Equal(true, ritardo["alert"]);
        }

        [Fact]
        public void SplitsBrowserCsvListsClassesAndSplits()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, 1, "Rossi", 0, 65);
            string file = TestEnv.File("sb.csv");

            ExportSB.Instance.ExportCSV(file, g);
            string[] righe = File.ReadAllLines(file);

            Assert.Equal("M21,3", righe[0]);
            // The last leg of 62 minutes keeps its hour, as the splits do.
            Assert.Equal("N,Rossi,Club,00:00,1:00,1:00,1:00,62:00", righe[1]);
        }

        [Fact]
        public void PunchingStatusFilesListCompetitorsWithTheirStatus()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, 2, "Verdi", 0, 40).Situazione = TypeSituazione.MAN;
            DatiAtleta a = TestEnv.Atleta(g, 1, "Rossi", 0, 45);
            DatiStaffetta s = new DatiStaffetta(g) { Pettorale = 10 };
            s.Atleti.Add(a.MyId);
            g.AddStaffetta(s);
            string singoli = TestEnv.File("punching.txt");
            string staffette = TestEnv.File("punchingSTA.txt");

            TVGExport.Instance.ExportPunchingStatus(singoli, g);
            TVGExport.Instance.ExportPunchingStatusRelay(staffette, g);

            Assert.Equal(new[] { "1;1001;Rossi;N;M21;CL", "2;1002;Verdi;N;M21;PM" }, File.ReadAllLines(singoli));
            Assert.Equal(new[] { "10;1;1;Rossi;N;M21;CL" }, File.ReadAllLines(staffette));
        }

        [Fact]
        public void OcadClassFileListsCourseAndClass()
        {
            DatiGara g = TestEnv.NuovaGara();
            string file = TestEnv.File("classes.csv");

            new ExportOcad().ExportCategorieOcad11(file, g.Categorie.Values.ToList());

            Assert.Equal(new[] { "Course;Class", "A;M21" }, File.ReadAllLines(file));
        }
    }
}
