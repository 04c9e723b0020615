using System.Linq;
using Obterex.Impex;
using Xunit;

namespace Impex.Tests
{
    [Collection("engine")]
    public class FileTests
    {
        [Fact]
        public void OfficialsRegisterGivesTheCardNumbers()
        {
            string file = TestEnv.File("uff.csv", "\"Cognome\";\"Nome\";\"Tessera\"\n\"Rossi\";\"Mario\";\"12345\"\n\"Verdi\";\"Anna\";\"\"\n\"Bianchi\";\"Luca\";\"678\"\n");

            Assert.Equal(new[] { "12345", "678" }, ImportFISO.Instance.ImportaUfficiali(file).Select(x => x.Tessera));
        }

        [Fact]
        public void PurplePenFileGivesControlsAndCoursesInOrder()
        {
            string file = TestEnv.File("event.ppen", "<PurplePen version=\"3\">" +
                "<control id=\"1\" kind=\"start\"><description box=\"D\" iconid=\"2.6\"/></control>" +
                "<control id=\"2\" kind=\"normal\"><code>31</code><description box=\"D\" iconid=\"1.4\"/><description box=\"F\" iconid=\"10.1\">6x4</description></control>" +
                "<control id=\"3\" kind=\"normal\"><code>32</code></control>" +
                "<control id=\"4\" kind=\"finish\"><description box=\"all\" iconid=\"14.1\"/></control>" +
                "<course id=\"1\" kind=\"normal\"><name>Lungo</name><first course-control=\"11\"/></course>" +
                "<course-control id=\"11\" control=\"1\"><next course-control=\"12\"/></course-control>" +
                "<course-control id=\"12\" control=\"3\"><next course-control=\"13\"/></course-control>" +
                "<course-control id=\"13\" control=\"2\"><next course-control=\"14\"/></course-control>" +
                "<course-control id=\"14\" control=\"4\"/>" +
                "</PurplePen>");
            PPenFile ppen = new PPenFile();

            ppen.Load(file);

            PPenCourse lungo = Assert.Single(ppen.Courses);
            Assert.Equal("Lungo", lungo.Name);
            Assert.Equal(new[] { "", "32", "31", "14.1" }, lungo.Points.Select(p => p.Code));
            Assert.Equal(PPenPoint.PPControlPointType.Start, lungo.Points[0].Type);
            Assert.Equal(PPenPoint.PPControlPointType.Finish, lungo.Points[3].Type);
            PPenDescription f = ppen.Points[2].Descriptions[1];
            Assert.Equal(PPenDescription.PPControlDescriptionColumn.ColumnF, f.Column);
            Assert.Equal("10.1", f.Icon);
            Assert.Equal("6x4", f.Size);
            Assert.Equal("1.4", ppen.Points[2].Descriptions[0].Icon);
        }
    }
}
