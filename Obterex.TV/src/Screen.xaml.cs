/*
 * Draws broadcast overlays on a 1920x1080 layout: start grid, results, athlete name strips,
 * full-name and guest strips, and a clock. ShowScreen dispatches each function to a builder that
 * fills a Canvas and passes it to SwitchScreen. SwitchScreen fades the previous canvas out,
 * removes it two seconds later through a timer, and fades the new one in. Athlete and full-name
 * screens repeated with the same function reuse CurrentCanvas instead of switching, so
 * LastFunction and CurrentCanvas carry state from one call to the next. The clock lives in its own
 * MyClock panel and is not affected by canvas switches.
 */
using Obterex.Engine.Dati;
using Obterex.TV.Controls;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using System.Windows.Controls;

namespace Obterex.TV
{
    /// <summary>
    /// Logica di interazione per Screen.xaml
    /// </summary>
    public partial class Screen : Window
    {
        const int SCREEN_WIDTH = 1920;
        const int SCREEN_HEIGHT = 1080;

        /// <summary>
        /// The number of changes in the count of new athletes after which the timing logo animation
        /// is replayed.
        /// </summary>
        const int SHOW_LOGO_REPLAY = 20;

        /// <summary>
        /// Left edge shared by titles and name strips. Y_NAME is the top of the lowest strip, and
        /// further strips stack upward from it.
        /// </summary>
        const int X_NAME = 360;
        const int Y_NAME = 945;

        const int X_TIMING = 835;
        const int Y_TIMING = 1005;

        /// <summary>
        /// CurrentCanvas is the canvas on show. RemoveCanvas queues outgoing canvases until their
        /// fade-out timer removes them.
        /// </summary>
        Canvas CurrentCanvas = null;
        List<Canvas> RemoveCanvas = new List<Canvas>();

        TVFunction LastFunction = TVFunction.Clear;

        /// <summary>
        /// CountAtleti counts changes of the new-athlete count, and ShowLastNumber holds the
        /// previous count.
        /// </summary>
        int CountAtleti = 0;

        int ShowLastNumber = 0;

        public Screen()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Always returns null, so builder error strings are dropped. Functions not listed here
        /// change nothing but still become LastFunction.
        /// </summary>
        public string ShowScreen(TVFunction function, params object[] args)
        {
            switch (function)
            {
                case TVFunction.Grid:
                    ShowGrid(args);
                    break;
                case TVFunction.Result:
                    ShowResult(args);
                    break;
                case TVFunction.AthleteFinish:
                case TVFunction.AthleteSplit:
                case TVFunction.AthleteGrid:
                    ShowAthlete<ControlName>(function, args);
                    break;
                case TVFunction.AthleteFinish2:
                    ShowAthlete<ControlNameShort>(function, args);
                    break;
                case TVFunction.AthleteName:
                    ShowAthleteFull<DatiAtleta>(function, args);
                    break;
                case TVFunction.Guest:
                    ShowAthleteFull<Guest>(function, args);
                    break;
                case TVFunction.Clock:
                    ShowClock();
                    break;
                case TVFunction.HideClock:
                    HideClock();
                    break;
                case TVFunction.Clear:
                    Canvas newCanvasClear = new Canvas();
                    SwitchScreen(newCanvasClear);
                    break;
            }

            LastFunction = function;

            return null;
        }

        /// <summary>
        /// Empties MyCanvas at once, with no fade and no removal queue.
        /// </summary>
        public void ForceClearScreen()
        {
            MyCanvas.Children.Clear();
        }

        #region Griglia

        string ShowGrid(object[] args)
        {
            // The fifth argument, the race time, is not read for the grid.
            if (args.Length < 4)
            {
                return "Parametri errati";
            }

            DatiCategoria categoria;
            int from;
            int to;
            bool forceBroadcast;
            try
            {
                // A wrong category type gives null through as, and ShowGridEx then draws nothing.
                // Wrong types for the other arguments throw and are reported as a cast error.
                categoria = args[0] as DatiCategoria;
                from = (int)args[1];
                to = (int)args[2];
                forceBroadcast = (bool)args[3];
            }
            catch
            {
                return "Cast errato";
            }

            ShowGridEx(categoria, from, to);

            return null;
        }

        void ShowGridEx(DatiCategoria categoria, int from, int to)
        {
            if (categoria == null)
            {
                return;
            }

            Canvas newCanvas = new Canvas();

            // Positions are numbered from 1 over the whole category before slicing, so athletes
            // outside from..to also get a GridPosition.
            List<DatiAtleta> atleti = MyEngine.Instance.Gara.GetAtletiCategoriaSenzaLiberi(categoria);
            MyEngine.Instance.Gara.OrdinaTempiGriglia(atleti);
            for (int i = 0; i < atleti.Count; i++)
            {
                atleti[i].MyData["GridPosition"] = i + 1;
            }

            int y = 275;
            int x = X_NAME;
            Title title = AddTitle(categoria, TVEngine.Instance.GLM.T("GRIGLIA DI PARTENZA"), x, y);
            newCanvas.Children.Add(title);
            // Rows start 95 px below the title and are 55 px apart. Ten rows run from 370 to 865,
            // and the timing sits at 925.
            int first = y + 95;
            for (int i = from; i < to; i++)
            {
                if (i < atleti.Count)
                {
                    ControlName c1 = AddAtleta<ControlName>(atleti[i], NameMode.Grid, false, false, x, first);
                    first += 55;
                    newCanvas.Children.Add(c1);
                }
            }

            newCanvas.Children.Add(AddTiming(X_TIMING, y + 100 + 550));

            AddDemo(newCanvas);

            SwitchScreen(newCanvas);
        }

        #endregion

        #region Criterium

        string ShowResult(object[] args)
        {
            // The replay flag and race time are read only when at least five arguments are given.
            // Otherwise live positions are shown.
            if (args.Length < 3)
            {
                return "Parametri errati";
            }

            DatiCategoria categoria;
            int from;
            int to;
            bool replay = false;
            TimeSpan raceTime = new TimeSpan();
            try
            {
                categoria = args[0] as DatiCategoria;
                from = (int)args[1];
                to = (int)args[2];
                if (args.Length >= 5)
                {
                    replay = (bool)args[3];
                    raceTime = (TimeSpan)args[4];
                }
            }
            catch
            {
                return "Cast errato";
            }

            ShowResultEx(categoria, from, to, replay, raceTime);

            return null;
        }

        void ShowResultEx(DatiCategoria categoria, int from, int to, bool replay, TimeSpan raceTime)
        {
            if (categoria == null)
            {
                return;
            }

            Canvas newCanvas = new Canvas();

            List<DatiAtleta> atleti;
            if (replay)
            {
                atleti = MyEngine.Instance.Gara.GetPosizioni(categoria, raceTime);
            }
            else
            {
                atleti = MyEngine.Instance.Gara.GetPosizioni(categoria, false);
            }

            int y = 275;
            int x = X_NAME;
            Title title = AddTitle(categoria, TVEngine.Instance.GLM.T("RISULTATI"), x, y);
            newCanvas.Children.Add(title);
            int first = y + 95;
            for (int i = from; i < to; i++)
            {
                if (i < atleti.Count)
                {
                    ControlName c1 = AddAtleta<ControlName>(atleti[i], NameMode.Race, false, false, x, first);
                    first += 55;
                    newCanvas.Children.Add(c1);
                }
            }

            newCanvas.Children.Add(AddTiming(X_TIMING, y + 100 + 550));

            AddDemo(newCanvas);

            SwitchScreen(newCanvas);
        }

        #endregion

        #region Atleti

        string ShowAthlete<T>(TVFunction function, object[] args) where T : UserControl
        {
            if (args.Length < 1)
            {
                return "Parametri errati";
            }

            List<DatiAtleta> atleti;
            try
            {
                atleti = args[0] as List<DatiAtleta>;
            }
            catch
            {
                return "Cast errato";
            }

            int punto = 0;
            int passaggio = 0;
            // Point and pass are read only for AthleteSplit with three or more arguments;
            // otherwise both stay 0.
            if (function == TVFunction.AthleteSplit && args.Length >= 3)
            {
                try
                {
                    punto = (int)args[1];
                    passaggio = (int)args[2];
                }
                catch
                {
                    return "Cast errato";
                }
            }

            bool staffetta = false;
            if (TVEngine.Instance.Gara != null)
            {
                staffetta = TVEngine.Instance.Gara.TipoGara == Engine.Enums.TypeGara.Staffetta;
            }

            ShowAthleteEx<T>(function, staffetta, atleti, punto, passaggio);

            return null;
        }

        void ShowAthleteEx<T>(TVFunction function, bool staffetta, List<DatiAtleta> atleti, int punto = 0, int passaggio = 0) where T : UserControl
        {
            if (atleti == null)
            {
                return;
            }

            int y = Y_NAME;
            int x = X_NAME;
            int xTiming = X_TIMING;
            int yTiming = Y_TIMING;

            // AthleteFinish2 places the strips at x = 100 and the timing at x = 255.
            if (function == TVFunction.AthleteFinish2)
            {
                x = 100;
                xTiming = x + 155;
            }

            List<T> objAtleti = new List<T>();
            // A new canvas is built when the function changes or nothing is on show. Otherwise the
            // current canvas is updated in place.
            bool resetScreen = LastFunction != function || CurrentCanvas == null;
            Canvas newCanvas;
            if (resetScreen)
            {
                newCanvas = new Canvas();
            }
            else
            {
                newCanvas = CurrentCanvas;
                List<UIElement> elementToRemove = new List<UIElement>();
                // Strips whose athlete is still requested are kept, and that athlete is removed
                // from the passed list so only new athletes get strips. Strips for athletes no
                // longer requested are removed.
                foreach (var c in newCanvas.Children)
                {
                    T contr = c as T;
                    if (contr != null)
                    {
                        AtletaTv d = contr.DataContext as AtletaTv;
                        if (d != null)
                        {
                            if (atleti.Contains(d.MyAtleta))
                            {
                                atleti.Remove(d.MyAtleta);
                                objAtleti.Add(contr);
                            }
                            else
                            {
                                elementToRemove.Add(contr);
                            }
                        }
                    }
                }
                foreach (var e in elementToRemove)
                {
                    newCanvas.Children.Remove(e);
                }
            }

            // Strips stack upward by 55 px, plus 40 px more when staffetta is set. Without it, two
            // kept strips sit at 945 and 890 and the first new one at 835; with it, the first
            // strip sits at 905 and the next at 810.
            int top = y;
            if (staffetta)
            {
                top -= 40;
            }
            foreach (T c in objAtleti)
            {
                Canvas.SetTop(c, top);
                top -= 55;

                if (staffetta)
                {
                    top -= 40;
                }
            }

            NameMode mode = NameMode.Race;
            if (function == TVFunction.AthleteGrid)
            {
                mode = NameMode.Grid;
            }
            else if (function == TVFunction.AthleteSplit)
            {
                mode = NameMode.Point;
            }

            foreach (DatiAtleta a in atleti)
            {
                T c = AddAtleta<T>(a, mode, TVEngine.Instance.Configuration.MostraCategoria, staffetta, x, top, punto, passaggio);
                if (staffetta)
                {
                    c.Height = 90;
                }
                newCanvas.Children.Add(c);

                top -= 55;

                if (staffetta)
                {
                    top -= 40;
                }
            }

            // The timing control starts at zero opacity and is revealed by its LogoInOut effect.
            if (resetScreen)
            {
                SwitchScreen(newCanvas);

                Timing timing = AddTiming(xTiming, yTiming);
                timing.GridMain.Opacity = 0;
                newCanvas.Children.Add(timing);
                timing.ExecEffect(TVEffect.LogoInOut);
            }
            else
            {
                // atleti now holds only the new athletes. After more than 20 changes in their
                // count, and with at least one new athlete, the logo animation replays and the
                // counter resets.
                if (ShowLastNumber != atleti.Count)
                {
                    CountAtleti++;
                }
                ShowLastNumber = atleti.Count;
                if (CountAtleti > SHOW_LOGO_REPLAY && atleti.Count > 0)
                {
                    CountAtleti = 0;
                    foreach (var c in newCanvas.Children)
                    {
                        Timing timing = c as Timing;
                        if (timing != null)
                        {
                            timing.ExecEffect(TVEffect.LogoInOut);
                        }
                    }
                }
                // InFast is sent to every effect-capable child, kept strips included.
                ExecEffect(newCanvas, TVEffect.InFast);
            }

            AddDemo(newCanvas);
        }

        string ShowAthleteFull<T>(TVFunction function, object[] args)
        {
            if (args.Length < 1)
            {
                return "Parametri errati";
            }

            List<T> atleti;
            try
            {
                atleti = args[0] as List<T>;
            }
            catch
            {
                return "Cast errato";
            }

            ShowAthleteFullEx(function, atleti);

            return null;
        }

        void ShowAthleteFullEx<T>(TVFunction function, List<T> atleti)
        {
            if (atleti == null)
            {
                return;
            }

            int y = Y_NAME;
            int x = X_NAME;
            bool resetScreen = LastFunction != function || CurrentCanvas == null;
            Canvas newCanvas;
            if (resetScreen)
            {
                newCanvas = new Canvas();
            }
            else
            {
                newCanvas = CurrentCanvas;
                List<UIElement> elementToRemove = new List<UIElement>();
                // On reuse, every full-name strip is replaced, and each one's AtletaTv is disposed
                // before the strip is removed.
                foreach (var c in newCanvas.Children)
                {
                    FullName contr = c as FullName;
                    if (contr != null)
                    {
                        elementToRemove.Add(contr);
                    }
                }
                foreach (var e in elementToRemove)
                {
                    FullName contr = e as FullName;
                    if (contr != null)
                    {
                        AtletaTv d = contr.DataContext as AtletaTv;
                        if (d != null)
                        {
                            d.Dispose();
                        }
                    }

                    newCanvas.Children.Remove(e);
                }
            }

            int top = y;
            foreach (T a in atleti)
            {
                FullName fn = AddAtletaFull(a, false, x, top);
                newCanvas.Children.Add(fn);

                // Full-name strips are 95 px apart, stacking upward from Y_NAME.
                top -= 95;
            }

            AddDemo(newCanvas);

            if (resetScreen)
            {
                SwitchScreen(newCanvas);

                Timing timing = AddTiming(X_TIMING, Y_TIMING);
                timing.GridMain.Opacity = 0;
                newCanvas.Children.Add(timing);
                timing.ExecEffect(TVEffect.LogoInOut);
            }
            else
            {
                ExecEffect(newCanvas, TVEffect.InFast);
            }
        }

        #endregion

        #region Canvas

        /// <summary>
        /// The old canvas fades out and is queued, and a one-shot two-second timer removes it. The
        /// new canvas is added on top and faded in.
        /// </summary>
        public void SwitchScreen(Canvas newCanvas)
        {
            if (CurrentCanvas != null)
            {
                ExecEffect(CurrentCanvas, TVEffect.Out);

                RemoveCanvas.Add(CurrentCanvas);
                System.Timers.Timer timer = new System.Timers.Timer();
                timer.AutoReset = false;
                timer.Interval = 2000;
                timer.Elapsed += OnSwitchTimerElapsed;
                timer.Start();
            }

            MyCanvas.Children.Add(newCanvas);
            ExecEffect(newCanvas, TVEffect.In);

            CurrentCanvas = newCanvas;
        }

        /// <summary>
        /// System.Timers.Timer fires off the UI thread, so removal is sent to the dispatcher. Each
        /// firing removes the oldest queued canvas.
        /// </summary>
        private void OnSwitchTimerElapsed(object sender, System.Timers.ElapsedEventArgs e)
        {
            TVEngine.Instance.Dispatcher.Invoke(new Action(() =>
            {
                lock (RemoveCanvas)
                {
                    if (RemoveCanvas.Count > 0)
                    {
                        Canvas c = RemoveCanvas[0];
                        RemoveCanvas.RemoveAt(0);
                        if (MyCanvas.Children.Contains(c))
                        {
                            MyCanvas.Children.Remove(c);
                        }
                    }
                }
            }));
        }

        /// <summary>
        /// Only direct children that implement IEffects receive the effect.
        /// </summary>
        void ExecEffect(Canvas canvas, TVEffect effect)
        {
            foreach (var c in canvas.Children)
            {
                IEffects t = c as IEffects;
                if (t != null)
                {
                    t.ExecEffect(effect);
                }
            }
        }

        #endregion

        #region Clock

        /// <summary>
        /// Each call replaces the clock with a new one at the configured position.
        /// </summary>
        void ShowClock()
        {
            MyClock.Children.Clear();

            Clock clock = new Clock();
            Canvas.SetLeft(clock, TVEngine.Instance.Configuration.ClockX);
            Canvas.SetTop(clock, TVEngine.Instance.Configuration.ClockY);
            MyClock.Children.Add(clock);
        }

        void HideClock()
        {
            MyClock.Children.Clear();
        }

        #endregion

        #region Add

        Title AddTitle(DatiCategoria categoria, string tableTitle, int x, int y)
        {
            TitleTv titleTv = new TitleTv();
            titleTv.Categoria = categoria;
            titleTv.RaceTitle = MyEngine.Instance.Gara.DescrizioneGara.ToUpperInvariant();
            titleTv.TableTitle = MyEngine.Instance.LMP.T(tableTitle);

            Title c = new Title();
            Canvas.SetTop(c, y);
            Canvas.SetLeft(c, x);
            c.DataContext = titleTv;

            return c;
        }

        /// <summary>
        /// Only ControlName and ControlNameShort are built; any other type returns default(T)
        /// without a data context.
        /// </summary>
        T AddAtleta<T>(DatiAtleta atleta, NameMode mode, bool showCat, bool staffetta, int x, int y, int punto = 0, int passaggio = 0) where T : UserControl
        {
            T c = default(T);
            if (typeof(T) == typeof(ControlName))
            {
                c = new ControlName() as T;
            }
            else if (typeof(T) == typeof(ControlNameShort))
            {
                c = new ControlNameShort() as T;
            }
            else
            {
                return default(T);
            }
            
            AtletaTv atletaTv = new AtletaTv(atleta, mode, staffetta);
            atletaTv.ShowClass = showCat;
            atletaTv.Punto = punto;
            atletaTv.PassaggioPunto = passaggio;
            c.DataContext = atletaTv;

            Canvas.SetTop(c, y);
            Canvas.SetLeft(c, x);

            return c;
        }

        /// <summary>
        /// A DatiAtleta gets the athlete binding, and a Guest gets its custom name and description.
        /// Any other type leaves the data context null.
        /// </summary>
        FullName AddAtletaFull<T>(T atleta, bool staffetta, int x, int y)
        {
            FullName fn = new FullName();
            AtletaTv atletaTv = null;
            DatiAtleta dati = atleta as DatiAtleta;
            if (dati != null)
            {
                atletaTv = new AtletaTv(dati, NameMode.Grid, staffetta);
                atletaTv.ShowClass = TVEngine.Instance.Configuration.MostraCategoria;
            }
            Guest guest = atleta as Guest;
            if (guest != null)
            {
                atletaTv = new AtletaTv();
                atletaTv.NameMode = NameMode.Grid;
                atletaTv.CustomName = guest.Name;
                atletaTv.CustomDescription = guest.Description;
            }
            fn.DataContext = atletaTv;

            Canvas.SetTop(fn, y);
            Canvas.SetLeft(fn, x);

            return fn;
        }

        Timing AddTiming(int x, int y)
        {
            Timing c = new Timing();
            Canvas.SetTop(c, y);
            Canvas.SetLeft(c, x);

            return c;
        }

        /// <summary>
        /// Demo builds only. The marker is placed at left 560 (960 minus 400) and top 140.
        /// </summary>
        private void AddDemo(Canvas canvas)
        {
            if (!TVEngine.Instance.Demo)
            {
                return;
            }

            Demo d = new Demo();
            Canvas.SetTop(d, 140);
            Canvas.SetLeft(d, SCREEN_WIDTH / 2 - 400);
            canvas.Children.Add(d);
        }

        #endregion
    }
}
