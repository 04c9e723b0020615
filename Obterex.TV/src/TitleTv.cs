/*
 * Bindable header for a results table that holds the category, race title and table title. The
 * category name is derived from Categoria and is empty when there is no category.
 */
using Evnovo;
using Obterex.Engine.Dati;

namespace Obterex.TV {
	public class TitleTv : BaseNotification {
		public TitleTv() {

		}

		public TitleTv( DatiCategoria categoria, string raceTitle, string tableTitle ) {
			Categoria = categoria;
			RaceTitle = raceTitle;
			TableTitle = tableTitle;
		}

		DatiCategoria _Categoria;
		public DatiCategoria Categoria {
			get => _Categoria;
			set {
				_Categoria = value;
				OnPropertyChanged( "Categoria" );
				// NomeCategoria reads from Categoria, so it must be notified here for its bindings
				// to refresh.
				OnPropertyChanged( "NomeCategoria" );
			}
		}

		public string NomeCategoria {
			get {
				if ( Categoria == null )
					return "";
				return Categoria.Nome;
			}
		}


		string _RaceTitle;
		public string RaceTitle {
			get => _RaceTitle;
			set {
				_RaceTitle = value;
				OnPropertyChanged( "RaceTitle" );
			}
		}

		string _TableTitle;
		public string TableTitle {
			get => _TableTitle;
			set {
				_TableTitle = value;
				OnPropertyChanged( "TableTitle" );
			}
		}
	}
}
