using System;
using System.Collections.Generic;
using System.IO;
using System.Xml;
using Obterex;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Xunit;

namespace Engine.Tests
{
    [Collection("engine")]
    public class RaceTests
    {
        public RaceTests()
        {
            TestEnv.Init();
        }

        [Fact]
        public void RaceSavedAndOpenedAgainKeepsItsData()
        {
            DatiGara g = TestEnv.NuovaGara();
            g.LivePassword = "segreta";
            DatiAtleta a = TestEnv.Atleta(g, "Rossi", 42.5);
            a.Tessera = "T1";
            TestEnv.Atleta(g, "Bianchi", 50);
            string file = MyEngine.Instance.PercorsoFile;
            MyEngine.Instance.SalvaProgetto();
            MyEngine.Instance.ChiudiProgetto();

            MyEngine.Instance.ApriProgetto(file);
            DatiGara g2 = MyEngine.Instance.Gara;
            Assert.Equal("Test", g2.DescrizioneGara);
            Assert.Equal(new TimeSpan(1, 30, 0), g2.TempoMassimo);
            Assert.Equal("segreta", g2.LivePassword);
            Assert.Single(MyEngine.Instance.Progetto.Gare);
            DatiPercorso per = g2.GetPercorso(g2.GetCategoria("M21"));
            Assert.Equal(new[] { 31, 32, 33 }, new[] { per.SequenzaPunti[0], per.SequenzaPunti[1], per.SequenzaPunti[2] });
            Assert.Equal(2, g2.Atleti.Count);
            DatiAtleta a2 = g2.Atleti[a.MyId];
            Assert.Equal("Rossi", a2.Cognome);
            Assert.Equal("T1", a2.Tessera);
            Assert.Equal(TypeSituazione.CLA, a2.Situazione);
            Assert.Equal(TimeSpan.FromMinutes(42.5), a2.TempoTotale);
            Assert.Equal(3, a2.NumeroPunti);
            Assert.Equal(33, a2.CodicePunto[2]);
        }

        [Fact]
        public void FinishTimesGiveRankingWithSharedPlaces()
        {
            DatiGara g = TestEnv.NuovaGara();
            DatiAtleta lento = TestEnv.Atleta(g, "Lento", 40);
            DatiAtleta veloce = TestEnv.Atleta(g, "Veloce", 35);
            DatiAtleta pari = TestEnv.Atleta(g, "Pari", 40);
            DatiAtleta mancante = TestEnv.Atleta(g, "Mancante", 20);
            mancante.Situazione = TypeSituazione.MAN;
            DatiAtleta nonPartito = TestEnv.Atleta(g, "NonPartito", 0);
            nonPartito.Situazione = TypeSituazione.NPA;

            List<DatiAtleta> ris = g.GetPosizioni(g.GetCategoria("M21"), false);

            Assert.Equal(4, ris.Count);
            Assert.Same(veloce, ris[0]);
            Assert.Equal(1, veloce.Posizione);
            Assert.Equal(2, lento.Posizione);
            Assert.Equal(2, pari.Posizione);
            Assert.Same(mancante, ris[3]);
        }

        [Fact]
        public void OverTimeLimitIsFtmUntilTheTimeIsCorrected()
        {
            DatiGara g = TestEnv.NuovaGara();
            DatiAtleta a = TestEnv.Atleta(g, "Rossi", 95);
            Assert.Equal(TypeSituazione.FTM, a.Situazione);

            a.TempoArrivo = TimeSpan.FromMinutes(80);
            a.CalcolaTempoTotale(g);
            Assert.Equal(TypeSituazione.CLA, a.Situazione);
            Assert.Equal(TimeSpan.FromMinutes(80), a.TempoTotale);
        }

        [Fact]
        public void MissingAndOutOfOrderPunchesAreReported()
        {
            DatiGara g = TestEnv.NuovaGara();
            DatiPercorso per = g.GetPercorso(g.GetCategoria("M21"));
            DatiAtleta a = TestEnv.Atleta(g, "Rossi", 40);
            TestEnv.Punzona(a, 31, 33);

            List<DatiSIPunto> corso = Utils.Instance.VerificaSequenzaExtra(a, per);
            Assert.Equal(new[] { TypeSequenza.Ok, TypeSequenza.Missing, TypeSequenza.Ok }, corso.ConvertAll(p => p.Stato).ToArray());
            Assert.Equal(new List<int> { 32 }, g.PuntiMancanti(a, per));
            Assert.Contains("32", a.GetMessaggioErroriScarico(g));

            TestEnv.Punzona(a, 32, 31, 33);
            a.GetMessaggioErroriScarico(g);
            Assert.Equal(new[] { TypeSequenza.Ok, TypeSequenza.Invalid, TypeSequenza.Ok }, a.StatoSequenza.ToArray());
        }

        [Fact]
        public void CardReadoutDropsDoublePunchesAndMarksExtraOnes()
        {
            DatiGara g = TestEnv.NuovaGara();
            DatiPercorso per = g.GetPercorso(g.GetCategoria("M21"));
            DatiSITempi t = new DatiSITempi();
            int[] codici = { 31, 31, 32, 40, 33 };
            t.NumeroPunzonature = (byte)codici.Length;
            for (int i = 0; i < codici.Length; i++)
            {
                t.CodicePunto[i] = codici[i];
                t.TempoSplit[i] = TimeSpan.FromMinutes(i);
            }

            t.EliminaPunzunatureDoppie(per, TypeGara.Normale, new List<int>(), true);

            Assert.Equal(new[] { 31, 32, 40, 33 }, t.CodicePuntoEx);
            Assert.Equal(new[] { TypeSequenza.Ok, TypeSequenza.Ok, TypeSequenza.Extra, TypeSequenza.Ok }, t.StatoSequenzaEx);
        }

        [Fact]
        public void RaceFolderKeepsDeletedTeamsOutAndRefusesUnreadableAthletes()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, "Rossi", 40);
            g.AddStaffetta(new DatiStaffetta(g));
            string dir = TestEnv.File(Guid.NewGuid().ToString("N"));
            g.Salva(dir);
            g.Staffette.Clear();
            g.Salva(dir);

            DatiGara letta = new DatiGara(g.IdGara);
            letta.Apri(dir);
            Assert.Empty(letta.Staffette);
            Assert.Single(letta.Atleti);

            File.WriteAllText(Path.Combine(dir, "Gara" + g.IdGara, "Atleti.xml"), "<atleti><atleta>");
            Assert.ThrowsAny<XmlException>(() => new DatiGara(g.IdGara).Apri(dir));
        }

        [Fact]
        public void MinimumLegIsTheLegBetweenTheTwoControls()
        {
            DatiGara g = TestEnv.NuovaGara();
            DatiAtleta a = TestEnv.Atleta(g, "Rossi", 40);
            a.TempoSplit[1] = TimeSpan.FromMinutes(5);
            a.TempoSplit[2] = TimeSpan.FromMinutes(6);
            DatiTrattaMinima tratta = new DatiTrattaMinima { Punto1 = 32, Punto2 = 33, TempoMin = TimeSpan.FromMinutes(2) };

            string msg;
            Assert.True(a.ControlloTempoMinimo(new List<DatiTrattaMinima> { tratta }, out msg));
        }

        [Fact]
        public void PreOTimedAnswersCountOnceInTheAggregateTime()
        {
            DatiGara g = TestEnv.NuovaGara();
            g.TrailMode = TrailMode.PreO;
            DatiPercorso per = g.GetPercorso(g.GetCategoria("M21"));
            per.PuntiTrail.Add(new DatiPuntoPercorsoTrail { Corretto = "A", ATempo = true });
            per.PuntiTrail.Add(new DatiPuntoPercorsoTrail { Corretto = "B" });
            DatiAtleta a = TestEnv.Atleta(g, "Rossi", 40);
            a.AllineaPuntiTrail(g);
            a.PuntiTrail[0].Risposta = "A";
            a.PuntiTrail[0].Tempo = 300;
            a.PuntiTrail[1].Risposta = "C";

            a.CalcolaPuntiTrail(g);

            Assert.Equal(30, a.TempoTrail);
            Assert.Equal(90, a.TempoAggregatoTrail);
        }

        [Fact]
        public void MultiDayTotalIsTheSumOfTheStages()
        {
            MyEngine.Instance.NuovoProgetto(TestEnv.File("md.og4"), TypeProgetto.MultiDays);
            DatiProgetto p = MyEngine.Instance.Progetto;
            p.GaraMain = p.CreaGaraMain();
            p.Gara = p.GaraMain;
            DatiMultiGara main = p.GaraMain;
            DatiPercorso per = new DatiPercorso { Nome = "A", NumeroPunti = 0 };
            main.AddPercorso(per);
            DatiCategoria cat = new DatiCategoria { Nome = "M21", Percorso = "A" };
            main.AddCategoria(cat);
            DatiAtleta x = new DatiAtleta { Cognome = "X", Categoria = "M21" };
            DatiAtleta y = new DatiAtleta { Cognome = "Y", Categoria = "M21" };
            main.AddAtleta(x);
            main.AddAtleta(y);

            double[][] minuti = { new double[] { 30, 40 }, new double[] { 45, 20 } };
            for (int s = 0; s < 2; s++)
            {
                DatiGaraHeader h = p.CreaNuovaGaraHeader();
                p.Gare.Add(h);
                x.Iscrizioni.Add(h.IdGara);
                y.Iscrizioni.Add(h.IdGara);
                DatiGara tappa = p.CreaNuovaGara(h);
                p.CopiaDatiGara(tappa, main);
                p.Gara = tappa;
                foreach (DatiAtleta a in tappa.Atleti.Values)
                {
                    a.TempoArrivo = TimeSpan.FromMinutes(minuti[s][a.MyId == x.MyId ? 0 : 1]);
                    a.Situazione = TypeSituazione.CLA;
                    a.CalcolaTempoTotale(tappa);
                }
                p.SalvaGaraMain = true;
                p.Salva();
            }
            p.Gara = main;

            p.CalcolaPunteggiMD();

            Assert.Equal(TimeSpan.FromMinutes(75), x.TempoTotale);
            Assert.Equal(TimeSpan.FromMinutes(60), y.TempoTotale);
            Assert.Equal(2, x.GareClassificato);
            List<DatiAtleta> ris = main.GetPosizioniMD(cat);
            Assert.Same(y, ris[0]);
            Assert.Equal(2, x.Posizione);
        }

        [Fact]
        public void StageStartsAreCopiedToTheMainRace()
        {
            MyEngine.Instance.NuovoProgetto(TestEnv.File("md-partenze.og4"), TypeProgetto.MultiDays);
            DatiProgetto p = MyEngine.Instance.Progetto;
            p.GaraMain = p.CreaGaraMain();
            p.Gara = p.GaraMain;
            DatiMultiGara main = p.GaraMain;
            main.AddPercorso(new DatiPercorso { Nome = "A" });
            main.AddCategoria(new DatiCategoria { Nome = "M21", Percorso = "A" });
            DatiAtleta x = new DatiAtleta { Cognome = "X", Categoria = "M21" };
            main.AddAtleta(x);
            DatiGaraHeader h = p.CreaNuovaGaraHeader();
            p.Gare.Add(h);
            x.Iscrizioni.Add(h.IdGara);
            DatiGara tappa = p.CreaNuovaGara(h);
            p.CopiaDatiGara(tappa, main);
            tappa.Atleti[x.MyId].TempoPartenza = TimeSpan.FromMinutes(5);
            p.Gara = tappa;
            p.SalvaGaraMain = true;
            p.Salva();
            p.Gara = main;

            p.CaricaTempiPartenzaMD();

            Assert.Equal(TimeSpan.FromMinutes(5), x.Partenze[h.IdGara]);
        }
    }
}
