/*
 * Holds the settings of one TV graphics frame: the function it shows, three timings, the
 * categories and guest text it uses, and the athletes it concerns. It also exposes derived header,
 * colour, width and label values for binding. Every setter raises PropertyChanged for its own name
 * and for each derived property that reads it, so a bound view refreshes both. After FromXml the
 * athletes are kept only as a list of ids, and Atleti resolves them against MyEngine.Instance.Gara
 * when it is first read. ToXml writes the ats/at elements that FromXml reads back, wrapped in an
 * ftv element with the base class part.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Windows.Media;
using System.Xml;
using Evnovo.Xml;
using Obterex.Engine.Attributes;
using Obterex.Engine.Dati;
using Obterex.TV;

namespace Obterex.TV
{
   public class FrameTv : DatiSalvaBase, INotifyPropertyChanged
   {
      /// <summary>
      /// Starts as Clear, so a new frame's header is just the function name followed by an empty
      /// category line.
      /// </summary>
      private TVFunction _Function = TVFunction.Clear;

      [SaveXml]
      public TVFunction Function
      {
         get { return _Function; }
         set
         {
            // FrameHeader and FrameColorBrush are both computed from Function, so their
            // notifications are raised here too.
            this._Function = value;
            OnPropertyChanged("Function");
            OnPropertyChanged("FrameHeader");
            OnPropertyChanged("FrameColorBrush");
         }
      }

      private TimeSpan _ProgressTime;

      [SaveXml]
      public TimeSpan ProgressTime
      {
         get { return _ProgressTime; }
         set
         {
            // ProgressTimeLabel is derived from this value, so both names are notified; RaceTime
            // and ViewTime below do the same with their labels.
            this._ProgressTime = value;
            OnPropertyChanged("ProgressTime");
            this.OnPropertyChanged("ProgressTimeLabel");
         }
      }
      private TimeSpan _RaceTime;

      [SaveXml]
      public TimeSpan RaceTime
      {
         get { return _RaceTime; }
         set
         {
            this._RaceTime = value;
            this.OnPropertyChanged("RaceTime");
            this.OnPropertyChanged("RaceTimeLabel");
         }
      }
      private TimeSpan _ViewTime;

      [SaveXml]
      public TimeSpan ViewTime
      {
         get { return _ViewTime; }
         set
         {
            this._ViewTime = value;
            this.OnPropertyChanged("ViewTime");
            this.OnPropertyChanged("ViewTimeLabel");
         }
      }

      #region Atleti

      /// <summary>
      /// Null until the first read after construction or FromXml; the getter then fills it from
      /// AtletiId.
      /// </summary>
      private ObservableCollection<DatiAtleta> _Atleti;
      public ObservableCollection<DatiAtleta> Atleti
      {
         get
         {
            if (_Atleti == null)
            {
               // Without a race there is nothing to look the ids up in, so an empty collection is
               // returned without caching it, and AtletiId is left intact for a later read or for
               // ToXml.
               if (MyEngine.Instance.Gara == null)
                  return new ObservableCollection<DatiAtleta>();
               _Atleti = new ObservableCollection<DatiAtleta>();
               foreach (int atletaId in AtletiId)
               {
                  DatiAtleta atleta;
                  // Ids not found among the race's athletes are skipped, so they are lost once
                  // AtletiId is cleared below.
                  if (MyEngine.Instance.Gara.Atleti.TryGetValue(atletaId, out atleta))
                  {
                     _Atleti.Add(atleta);
                  }
               }
               // After resolution the athletes live only in _Atleti; clearing the ids keeps ToXml
               // from writing them twice.
               AtletiId.Clear();
            }
            return _Atleti;
         }
      }

      /// <summary>
      /// Holds athlete ids loaded by FromXml that are not yet resolved; the constructor creates it
      /// so FromXml can clear it.
      /// </summary>
      private List<int> AtletiId { get; set; }

      #endregion

      #region 1 TYPE CLASS CONCORRENTI

      private int _From = 1;
      [SaveXml(Default = "1")]
      public int From
      {
         get
         {
            return _From; }
         set { _From = value; OnPropertyChanged("From"); }
      }

      private int _Point = 31;
      [SaveXml(Default = "31")]
      public int Point
      {
         get { return _Point; }
         set { _Point = value; OnPropertyChanged("Point"); }
      }

      private string _Class1 = "";
      [SaveXml(Default = "")]
      public string Class1
      {
         get
         {
            return _Class1;
         }
         set
         {
            _Class1 = value; OnPropertyChanged("Class1");
            // SelectClass1 and FrameHeader both read Class1, so they are notified with it.
            OnPropertyChanged("SelectClass1");
            OnPropertyChanged("FrameHeader");
         }
      }

      public DatiCategoria SelectClass1
      {
         get
         {
            // Looks up the category by the stored name on the current race; Class1 remains the
            // stored value and this is only a view of it.
            return MyEngine.Instance.Gara.GetCategoria(Class1);
         }
         set
         {
            // Clearing the selection stores an empty name rather than null, matching the field's
            // default.
            if (value == null)
            {
               Class1 = "";
               return;
            }
            Class1 = value.Nome;
         }
      }

      private string _Class2 = "";
      [SaveXml(Default = "")]
      public string Class2
      {
         get
         {
            return _Class2;
         }
         set
         {
            _Class2 = value;
            OnPropertyChanged("Class2");
            OnPropertyChanged("SelectClass2");
            OnPropertyChanged("FrameHeader");
         }
      }

      public DatiCategoria SelectClass2
      {
         get
         {
            return MyEngine.Instance.Gara.GetCategoria(Class2);
         }
         set
         {
            if (value == null)
            {
               Class2 = "";
               return;
            }
            Class2 = value.Nome;
         }
      }
      private string _GuestName="";
      [SaveXml(Default="")]
      public string GuestName
      {
         get { return _GuestName; }
         set
         {
            this._GuestName = value;
            this.OnPropertyChanged("GuestName");
         }
      }
      private string _GuestDescription = "";
      [SaveXml(Default = "")]
      public string GuestDescription
      {
         get { return _GuestDescription; }
         set
         {
            this._GuestDescription = value;
            this.OnPropertyChanged("GuestDescription");
         }
      }

      #endregion

      #region Interfaccia grafica

      public Brush FrameColorBrush
      {
         get
         {
            // Athlete functions share green, both result kinds share sea green and both podium
            // kinds share salmon; any value not listed falls back to light gray.
            switch (Function)
            {
               case TVFunction.AthleteFinish:
               case TVFunction.AthleteSplit:
               case TVFunction.AthleteGrid:
               case TVFunction.AthleteName:
                  return Brushes.LightGreen;
               case TVFunction.Clear:
                  return Brushes.WhiteSmoke;
               case TVFunction.Grid:
                  return Brushes.LightYellow;
               case TVFunction.Intro:
                  return Brushes.LightBlue;
               case TVFunction.Result:
               case TVFunction.ResultSplit:
                  return Brushes.LightSeaGreen;
               case TVFunction.Podium:
               case TVFunction.PodiumDouble:
                  return Brushes.LightSalmon;
               default:
                  return Brushes.LightGray;
            }
         }
      }


      #endregion

      #region Proprietà Calcolate
      public String FrameHeader
      {
         get
         {
            // Starts from the enum name; for example, PodiumDouble with Class1 A and Class2 B
            // gives PodiumDouble\r\nA\r\nB.
            string s = Function.ToString();
            // Functions with no case here, such as Podium, return the bare enum name.
            switch (Function)
            {
               // Single-category functions append Class1 on its own line, even when it is empty.
               case TVFunction.Clear:
               case TVFunction.Intro:
               case TVFunction.Grid:
               case TVFunction.Result:
               case TVFunction.ResultSplit:
                  s += "\r\n" + Class1;
                  break;
               case TVFunction.PodiumDouble:
                  s += "\r\n" + Class1;
                  s += "\r\n" + Class2;
                  break;
               case TVFunction.AthleteFinish:
               case TVFunction.AthleteSplit:
               case TVFunction.AthleteName:
               case TVFunction.AthleteGrid:
                  // Reading Atleti here may resolve the pending ids; each athlete adds one full
                  // name per line.
                  foreach (DatiAtleta atleta in Atleti)
                  {
                     s += String.Format("\r\n{0}", atleta.NomeCompleto);
                  }
                  break;
            }

            return s;
         }
      }

      public double GraphWidth
      {
         get
         {
            var d = ViewTime.TotalSeconds;
            // A zero or negative view time is treated as one second, so the width never drops to
            // zero; at 50 per second, 2.5 s gives 125 and 0 gives 50.
            if (d <= 0) d = 1;
            return d * 50;
         }
      }

      public string ViewTimeLabel
      {
         // Seconds with three decimals, so 2.5 s becomes 2.500s.
         get { return String.Format("{0:F3}s", ViewTime.TotalSeconds); }
      }

      public string RaceTimeLabel
      {
         // hh is the hours component only, so whole days are not shown; 1 h 2 min 3.4 s becomes
         // 01:02:03.400.
         get { return RaceTime.ToString(@"hh\:mm\:ss\.fff"); }
      }

      public string ProgressTimeLabel
      {
         get { return ProgressTime.ToString(@"hh\:mm\:ss\.fff"); }
      }

      #endregion

      public event PropertyChangedEventHandler PropertyChanged;

      public FrameTv() : base()
      {
         // Must exist before FromXml runs, because FromXml clears it.
         AtletiId = new List<int>();
      }

      public void OnPropertyChanged(string name)
      {
         // The setters pass derived property names here as well, so derived properties are
         // refreshed even though they have no setter of their own.
         if (PropertyChanged != null)
            PropertyChanged(this, new PropertyChangedEventArgs(name));
      }

      public override void ToXml(XmlWriter writer)
      {
         writer.WriteStartElement("ftv");  // ftv

         // The base class writes its part inside the ftv element, before the athlete list.
         base.ToXml(writer);

         writer.WriteStartElement("ats");  // ats
         // Reading Atleti first resolves pending ids when a race is loaded, leaving AtletiId
         // empty; with no race, Atleti is empty and the ids are written from AtletiId instead, so
         // they survive a save made before the race exists.
         foreach (DatiAtleta atleta in Atleti)
         {
            writer.WriteStartElement("at");  // at
            writer.WriteAttributeString("id", atleta.MyId.ToString());
            writer.WriteEndElement();  // at
         }
         foreach (int id in AtletiId)
         {
            writer.WriteStartElement("at");  // at
            writer.WriteAttributeString("id", id.ToString());
            writer.WriteEndElement();  // at
         }
         writer.WriteEndElement();   // ats
         writer.WriteEndElement();  // ftv
      }

      public override void FromXml(XmlNode data)
      {
         base.FromXml(data);

         // Dropping the cached collection makes the next Atleti read rebuild it from the ids
         // loaded below.
         _Atleti = null;
         AtletiId.Clear();

         foreach (XmlNode atleta in data.SelectNodes("ats/at"))
         {
            // -1 is passed as the fallback when the id attribute is absent, and that value is
            // still added to the list.
            int atletaId = XmlLib.GetAttr(atleta, "id", -1);
            AtletiId.Add(atletaId);

         }
      }
   }
}
