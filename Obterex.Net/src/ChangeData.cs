/*
 * Describes a change to one competitor, identified by bib, and builds the request path for that
 * change. Type selects one of four pages: card, state, class or course. Card and state build extra
 * query parts from their own fields. Class and course both send the Name text. Any other Type
 * gives an empty string.
 */
#region Using directives

using Obterex.Engine.Enums;

#endregion

namespace Obterex.Net
{
    public class ChangeData : GenericData
    {
        public int Pettorale { get; set; }
        public int Card1 { get; set; }
        public int Card2 { get; set; }
        public TypeSituazione State { get; set; }
        public bool ModeStateAll { get; set; }
        public string Name { get; set; }
        public WebCallbackType Type { get; set; }

        public ChangeData()
        {
        }

        public override string GetSendString()
        {
            // Each card is appended only when positive, so with both zero the query carries just
            // the bib, e.g. "changecard.html?pett=12".
            if (Type == WebCallbackType.ChangeCard)
            {
                string cards = "";
                if (Card1 > 0) cards = string.Format("&card1={0}", Card1);
                if (Card2 > 0) cards += string.Format("&card2={0}", Card2);
                return string.Format("changecard.html?pett={0}{1}", Pettorale, cards);
            }
            if (Type == WebCallbackType.ChangeState)
            {
                string state = "";
                // Only PAR, NPA and GAR map to a state code; any other situation sends "state="
                // with no value.
                switch (State)
                {
                    case TypeSituazione.PAR:
                        state = "ip";
                        break;

                    case TypeSituazione.NPA:
                        state = "np";
                        break;

                    case TypeSituazione.GAR:
                        state = "ga";
                        break;
                }
                return string.Format("changestate.html?pett={0}&state={1}", Pettorale, state);
            }
            if (Type == WebCallbackType.ChangeClass)
            {
                // Name is inserted as it is, without URL encoding, so spaces or '&' in it reach
                // the query unchanged.
                return string.Format("changeclass.html?pett={0}&class={1}", Pettorale, Name);
            }
            if (Type == WebCallbackType.ChangeCourse)
            {
                return string.Format("changecourse.html?pett={0}&course={1}", Pettorale, Name);
            }
            // Reached for every other WebCallbackType, so callers get an empty path rather than an
            // error.
            return "";
        }
    }
}
