/*
 * Attribute carrying an optional Default string and two flags, OnlyMain and OnlyWeb, which the
 * constructor sets to false; with no AttributeUsage it can mark any element.
 */
using System;

namespace Obterex.Engine.Attributes
{
    public class SaveXmlAttribute : Attribute
    {
        #region Constructor

        public SaveXmlAttribute()
        {
			this.OnlyMain = false;
			this.OnlyWeb = false;
        }
        #endregion
        #region Proprietà

        public string Default { get; set; }

        public bool OnlyMain { get; set; }

        public bool OnlyWeb { get; set; }

        #endregion
    }
}
