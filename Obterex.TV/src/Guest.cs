/*
 * Holds a guest's name and description as properties marked with SaveXmlAttribute, on top of
 * DatiSalvaBase. Each setter stores the value and then raises PropertyChanged with the property's
 * name, so bound views refresh on every assignment, even when the value is unchanged.
 */
using Obterex.Engine.Attributes;
using Obterex.Engine.Dati;
using System.ComponentModel;

namespace Obterex.TV
{
	public class Guest : DatiSalvaBase, INotifyPropertyChanged
    {
        public event PropertyChangedEventHandler PropertyChanged;
        [SaveXmlAttribute]
        public string Name
        {
            get { return _Name; }
            set { _Name = value;OnPropertyChanged("Name"); }
        } private string _Name = "";
        [SaveXmlAttribute]
        public string Description
        {
            get { return _Description; }
            set { _Description = value;OnPropertyChanged("Description"); }
        } private string _Description = "";

        public Guest()
        {
        }

        public void OnPropertyChanged(string name)
        {
            PropertyChangedEventHandler handler = PropertyChanged;
            if (handler != null)
            {
                handler(this, new PropertyChangedEventArgs(name));
            }
        }

    }
}
