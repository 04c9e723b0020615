using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using Engine.Tests;
using Obterex.Engine.Dati;
using Obterex.TV;
using Obterex.TV.Data;
using Obterex.TV.Helpers;
using Xunit;

namespace TV.Tests
{
    public class TVTests
    {
        public TVTests()
        {
            TestEnv.Init();
        }

        /// <summary>
        /// The replay console sorts its frames in place after each add or edit (the replay walks
        /// them in list order): by ProgressTime, the same frame objects kept.
        /// </summary>
        [Fact]
        public void ReplayFramesAreSortedInPlaceByProgressTime()
        {
            var frames = new[] { 40, 10, 30, 0, 20 }
                .Select(s => new FrameTv { ProgressTime = TimeSpan.FromSeconds(s) }).ToList();
            var list = new ObservableCollection<FrameTv>(frames);
            list.Sort(new OrdinaFrame());
            Assert.Equal(new[] { 0, 10, 20, 30, 40 }, list.Select(f => (int)f.ProgressTime.TotalSeconds));
            Assert.All(list, f => Assert.Contains(f, frames));
        }

        /// <summary>
        /// Athletes waiting for the automatic graphic are ordered by the time they are due
        /// (the console keeps the last AutoShowMax of that order); one with no times comes first.
        /// </summary>
        [Fact]
        public void AutoShowOrdersAthletesByShowTime()
        {
            DatiGara g = TestEnv.NuovaGara();
            DatiAtleta a = TestEnv.Atleta(g, "A", 30), b = TestEnv.Atleta(g, "B", 31),
                c = TestEnv.Atleta(g, "C", 32), none = TestEnv.Atleta(g, "D", 33);
            DateTime now = DateTime.UtcNow;
            var auto = new Dictionary<DatiAtleta, AutoTempi>
            {
                [a] = new AutoTempi { Atleta = a, ShowTime = now.AddSeconds(5) },
                [b] = new AutoTempi { Atleta = b, ShowTime = now },
                [c] = new AutoTempi { Atleta = c, ShowTime = now.AddSeconds(2) },
            };
            var list = new List<DatiAtleta> { a, none, b, c };
            list.Sort(new OrdinaAtletiShow(auto));
            Assert.Equal(new[] { "D", "B", "C", "A" }, list.Select(x => x.Cognome));
        }

        /// <summary>
        /// The automatic graphic takes live finishers of the ticked classes, found by the
        /// athlete's class name: every class of the race is listed under that name, ticked.
        /// </summary>
        [Fact]
        public void AutoShowClassesAreKeyedByTheAthletesClassName()
        {
            Assert.Empty(CategoriaCheck.GetCollection(null));
            DatiGara g = TestEnv.NuovaGara();
            g.AddCategoria(new DatiCategoria { Nome = "W21", Percorso = "A" });
            DatiAtleta a = TestEnv.Atleta(g, "A", 30);
            ObservableCollection<CategoriaCheck> list = CategoriaCheck.GetCollection(g);
            Assert.Equal(new[] { "M21", "W21" }, list.Select(c => c.Name).OrderBy(n => n));
            Assert.All(list, c => Assert.True(c.IsSelected));
            Assert.Same(g.GetCategoria(a.Categoria), list.Single(c => c.Name == a.Categoria).Categoria);
        }
    }
}
