using System;

namespace Obterex.LearnJoy
{
    /// <summary>
    /// EventArgs to be used whenever a Card is readed.
    /// </summary>
    public class CardReadedArgs : EventArgs
    {
        /// <summary>
        /// Set only by the constructor, so each event carries the card decoded from one record.
        /// </summary>
        public Card Card { get; private set; }

        public CardReadedArgs(Card c)
        {
            this.Card = c;
        }

    }

    



}
