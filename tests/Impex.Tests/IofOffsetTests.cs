using System;
using Obterex.Impex;
using Xunit;

namespace Impex.Tests
{
    [Collection("engine")]
    public class IofOffsetTests
    {
        public IofOffsetTests()
        {
            TestEnv.Init();
        }

        [Fact]
        public void ResultTimesWithAnOffsetKeepTheirTimeOfDay()
        {
            string file = TestEnv.File("offset.xml", "<ResultList xmlns=\"http://www.orienteering.org/datastandard/3.0\" iofVersion=\"3.0\">" +
                "<Event><Name>Gara</Name><StartTime><Date>2026-12-14</Date><Time>10:00:00+02:00</Time></StartTime></Event>" +
                "<ClassResult><Class><Name>M21</Name></Class><PersonResult><Person><Name><Family>Rossi</Family><Given>Anna</Given></Name></Person>" +
                "<Result><StartTime>2026-12-14T10:05:00+02:00</StartTime><FinishTime>2026-12-14T10:47:30+02:00</FinishTime></Result></PersonResult></ClassResult></ResultList>");

            var result = ImportIof30.Instance.ImportResult(file);
            IofResultPerson p = Assert.Single(Assert.Single(result.Classes).Athletes);

            Assert.Equal(new TimeSpan(10, 0, 0), result.StartTime);

            Assert.Equal(new TimeSpan(10, 5, 0), p.StartTime);
            Assert.Equal(new TimeSpan(10, 47, 30), p.FinishTime);
        }
    }
}
