/*
 * Wraps a race category with a selection flag so that lists of categories can be shown with check
 * boxes. GetCollection builds one entry per category of a race, with every entry selected at the
 * start.
 */
using Obterex.Engine.Dati;
using System.Collections.ObjectModel;

namespace Obterex.TV.Data
{
    public class CategoriaCheck
    {
        public DatiCategoria Categoria { get; set; }

        public bool IsSelected { get; set; }

        /// <summary>
        /// The display name is the category's own ToString, or an empty string while no category is
        /// set.
        /// </summary>
        public string Name
        {
            get
            {
                if (Categoria != null)
                {
                    return Categoria.ToString();
                }
                return "";
            }
        }



        public override string ToString()
        {
            return Name;
        }



        /// <summary>
        /// A null race gives an empty collection. Otherwise the entries follow the enumeration
        /// order of gara.Categorie.Values.
        /// </summary>
        public static ObservableCollection<CategoriaCheck> GetCollection(DatiGara gara)
        {
            ObservableCollection<CategoriaCheck> res = new ObservableCollection<CategoriaCheck>();

            if (gara != null)
            {		
                foreach (var c in gara.Categorie.Values)
                {
                    CategoriaCheck tc = new CategoriaCheck();
                    tc.Categoria = c;
                    tc.IsSelected = true;

                    res.Add(tc);
                }
            }

            return res;
        }
    }
}
