/*
 * Shows one numbered point as a single button whose caption, background and text colour follow
 * three settable properties. Codice sets the caption, Stato the background and Selezionato the
 * text colour; each setter stores its value before repainting, and each getter returns the stored
 * field. The setters use the designer-built button, so the constructor must call
 * InitializeComponent before any property is set.
 */
using System.Drawing;
using System.Windows.Forms;
using Obterex.Engine;
using Obterex.Reader.Forms;

namespace Obterex.Reader
{
    public partial class ucPunto : UserControl
    {
        #region Dichiarazione Properties
        private int _Codice;
        public int Codice
        {
            get { return _Codice; }
            set
            {
                _Codice = value;
                // Only the start and finish numbers get labels; every other code, negatives
                // included, shows as plain digits. Codice still returns the raw number.
                if (_Codice == FrmVerificaPM.NUMERO_START)
                    cmdPunto.Text = FrmVerificaPM.NOME_START;
                else if (_Codice == FrmVerificaPM.NUMERO_FINISH)
                    cmdPunto.Text = FrmVerificaPM.NOME_FINISH;
                else
                    cmdPunto.Text = string.Format("{0}", _Codice);
            }
        }

        /// <summary>
        /// The initializer assigns the field directly without running the setter, so the button
        /// keeps its designer background until Stato is first set.
        /// </summary>
        private StatoPunto _Stato = StatoPunto.Controllato;
        public StatoPunto Stato
        {
            get { return _Stato; }
            set
            {
                _Stato = value;
                // A value outside the four listed states is stored but leaves the colour
                // unchanged.
                switch(_Stato)
                {
                    case StatoPunto.Nessuno:
                        cmdPunto.BackColor = Color.White;
                        break;
                    case StatoPunto.Controllato:
                        cmdPunto.BackColor = Color.LightGreen;
                        break;
                    case StatoPunto.DaCaricare:
                        cmdPunto.BackColor = Color.LightSalmon;
                        break;
                    case StatoPunto.PMDaVerificare:
                        cmdPunto.BackColor = Color.FromArgb(255, 114, 109);
                        break;
                }
            }
        }

        private bool _Selezionato;
        public bool Selezionato
        {
            get { return _Selezionato; }
            set
            {
                _Selezionato = value;
                // Deselecting sets Black rather than the designer's ControlText.
                if (_Selezionato)
                   cmdPunto.ForeColor = Color.Blue;
                else
                    cmdPunto.ForeColor = Color.Black;
            }
        }
        #endregion
        #region New
        public ucPunto()
        {
            InitializeComponent();
        }
        #endregion
    }
}
