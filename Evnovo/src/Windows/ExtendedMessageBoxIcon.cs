using System.Windows.Forms;

namespace Evnovo.Windows
{
    /// <summary>
    /// Extends MessageBoxIcon. The values of the standard members are copied from it, so casting
    /// between the two enums keeps the icon.
    /// </summary>
    public enum ExtendedMessageBoxIcon : int
    {
        /// <summary>No icon is displayed.</summary>
        None = MessageBoxIcon.None,

        /// <summary>The same as <see cref="Error" />.</summary>
        Hand = MessageBoxIcon.Hand,

        /// <summary>The same as <see cref="Error" />.</summary>
        Stop = MessageBoxIcon.Stop,

        /// <summary>An "X" icon in a red circle.</summary>
        Error = MessageBoxIcon.Error,

        /// <summary>A question mark icon in a bubble.</summary>
        Question = MessageBoxIcon.Question,

        /// <summary>The same as <see cref="Warning" />.</summary>
        Exclamation = MessageBoxIcon.Exclamation,

        /// <summary>A lowercase letter i icon in a circle.</summary>
        Information = MessageBoxIcon.Information,

        /// <summary>An exclamation point icon in a yellow triangle.</summary>
        Warning = MessageBoxIcon.Warning,

        /// <summary>The same as <see cref="Information" />.</summary>
        Asterisk = MessageBoxIcon.Asterisk,

        /// <summary>A shield icon.</summary>
        Shield = 80,

        /// <summary>The application icon.</summary>
        Application = 96,

        /// <summary>The Windows logo icon.</summary>
        WinLogo = 112,

        /// <summary>The same as <see cref="Error" />, for an error that ends the program.</summary>
        Message_Fatal = MessageBoxIcon.Error,

        /// <summary>The same as <see cref="Error" />.</summary>
        Message_Error = MessageBoxIcon.Error,
    }
}
