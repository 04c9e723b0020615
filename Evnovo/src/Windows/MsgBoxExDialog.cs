using System;
using System.ComponentModel;
using System.Drawing;
using System.Media;
using System.Windows.Forms;
using System.Data.SqlClient;

namespace Evnovo.Windows
{
	class MsgBoxExDialog : System.Windows.Forms.Form {

        #region Private Properties
        /// <summary>
        /// Whether or not additional information is being displayed
        /// </summary>
        private bool m_IsShowingMoreInformation;

        /// <summary>
        /// The content of the additional information showable by clicking on lnkMore
        /// </summary>
        private string m_AdditionalInformation;

        /// <summary>
        /// The caption as supplied by the calling code
        /// </summary>
        private string m_SuppliedCaption;

        /// <summary>
        /// The message as supplied by the caling code
        /// </summary>
        private string m_SuppliedMessage;
        #endregion
        #region Private Property Methods
        /// <summary>
        /// PreDisplayConfiguration resets this to false, so every dialog opens with details
        /// collapsed. lnkMore_Click and the lnkMore hover handlers read and toggle it.
        /// </summary>
        private bool IsShowingMoreInformation {
			get { return m_IsShowingMoreInformation; }
			set { m_IsShowingMoreInformation = value; }
		}
        private string AdditionalInformation {
			get { return m_AdditionalInformation; }
			set { m_AdditionalInformation = value; }
		}
        private string SuppliedCaption {
			get { return m_SuppliedCaption; }
			set { m_SuppliedCaption = value; }
		}
        private string SuppliedMessage {
			get { return m_SuppliedMessage; }
			set { m_SuppliedMessage = value; }
		}
		#endregion
        #region Overloaded Constructors
        /// <summary>
        /// Constructor with just a text parameter 
        /// </summary>
        /// <param name="text"></param>
        internal MsgBoxExDialog(string text) {

			// This must run first, because every Configure call below writes to controls that
			// InitializeComponent creates.
			InitializeComponent();

			ConfigureButtons(MessageBoxButtons.OK);
			ConfigureDefaultButton(MessageBoxButtons.OK);
            ConfigureEnterAndEscapeButtons(MessageBoxButtons.OK);
            ConfigureIcon(ExtendedMessageBoxIcon.None);
			// The one-argument ConfigureText passes an empty caption. This dialog therefore shows
			// no title and gets the compact layout of STEP 04 in PreDisplayConfiguration.
			ConfigureText(text);
			
			// This must stay last. It reads AdditionalInformation, picIcon.Image and
			// lblTitle.Text, which the calls above set. AdditionalInformation is null until
			// ConfigureText runs, and reading its Length would throw.
			PreDisplayConfiguration();

		}

        /// <summary>
        /// Opens the MessageBoxEx form and displays the user-supplied title Bar. Analogous to " txtStatus.Text = "Hello World";".
        /// </summary>
        /// <param name="text"></param>
        /// <param name="caption"></param>
        internal MsgBoxExDialog(string text, string caption)
        {

            InitializeComponent();

            ConfigureButtons(MessageBoxButtons.OK);
            ConfigureDefaultButton(MessageBoxButtons.OK);
            ConfigureEnterAndEscapeButtons(MessageBoxButtons.OK);
            ConfigureIcon(ExtendedMessageBoxIcon.None);
            ConfigureText(caption, text);

            PreDisplayConfiguration();

        }

		/// <summary>
        /// Opens the MessageBoxEx form and displays the user-supplied title Bar, the MessageBox.Show button set. Analogous to "DialogResult = MessageBox.Show("Hello World", "", MessageBoxButtons.OK);"
        /// </summary>
        /// <param name="text"></param>
        /// <param name="caption"></param>
        internal MsgBoxExDialog(string text, string caption, MessageBoxButtons buttons)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(ExtendedMessageBoxIcon.None);
            ConfigureText(caption, text);

            PreDisplayConfiguration();

        }

        /// <summary>
        /// Opens the MessageBoxEx form and displays the user-supplied title Bar, the MessageBox.Show button set, the MessageBox.Show icon. Analogous to "DialogResult = MessageBox.Show("Hello World", "", MessageBoxButtons.OK, MessageBoxIcon.Warning);"
        /// </summary>
        /// <param name="text"></param>
        /// <param name="caption"></param>
        internal MsgBoxExDialog(string text, string caption, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(icon);
            ConfigureText(caption, text);

            PreDisplayConfiguration();

        }

        /// <summary>
        /// Opens the MessageBoxEx form and displays the user-supplied title Bar, the MessageBox.Show button set, the MessageBox.Show Default button, the MessageBox.Show icon. Analogous to " DialogResult = MessageBox.Show("Hello World", "", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button3);"
        /// </summary>
        /// <param name="text"></param>
        /// <param name="caption"></param>
        /// <param name="buttons"></param>
        /// <param name="icon"></param>
        /// <param name="defaultButton"></param>
        internal MsgBoxExDialog(string text, string caption, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons, defaultButton);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(icon);
            ConfigureText(caption, text);

            PreDisplayConfiguration();

        }
        #endregion
        #region Overloaded Constructors (System.Exception)

        /// <summary>
        /// Pipes the content of a System.Exception object into the MessageBoxEx UI
        /// </summary>
        /// <param name="exception"></param>
        internal MsgBoxExDialog(Exception exception)
        {

            InitializeComponent();

            ConfigureButtons(MessageBoxButtons.OK);
            ConfigureDefaultButton(MessageBoxButtons.OK);
            ConfigureEnterAndEscapeButtons(MessageBoxButtons.OK);
            ConfigureIcon(ExtendedMessageBoxIcon.Hand);
            // Title and body both get exception.Message. The copy and save handlers drop the
            // caption when the message starts with it, so it is not written twice. A null
            // exception throws here, before anything is shown.
            ConfigureText(exception.Message, exception.Message, ConfigureExceptionMessage(ref exception));

            PreDisplayConfiguration();

        }

        /// <summary>
        /// Pipes the content of a System.Exception object into the MessageBoxEx UI, 
        /// overriding the message with a user supplied string
        /// </summary>
        /// <param name="exception"></param>
        internal MsgBoxExDialog(string text, Exception exception)
        {

            InitializeComponent();

            ConfigureButtons(MessageBoxButtons.OK);
            ConfigureDefaultButton(MessageBoxButtons.OK);
            ConfigureEnterAndEscapeButtons(MessageBoxButtons.OK);
            ConfigureIcon(ExtendedMessageBoxIcon.Hand);
            // Here the title is exception.Message and the supplied text is the body, while the
            // stack traces go to the expandable details.
            ConfigureText(exception.Message, text, ConfigureExceptionMessage(ref exception));

            PreDisplayConfiguration();

        }

        /// <summary>
        /// Pipes the content of a System.Exception object into the MessageBoxEx UI, 
        /// overriding the message and title bar with user supplied strings
        /// </summary>
        /// <param name="exception"></param>
        internal MsgBoxExDialog(string text, string caption, Exception exception)
        {

            InitializeComponent();

            ConfigureButtons(MessageBoxButtons.OK);
            ConfigureDefaultButton(MessageBoxButtons.OK);
            ConfigureEnterAndEscapeButtons(MessageBoxButtons.OK);
            ConfigureIcon(ExtendedMessageBoxIcon.Hand);
            ConfigureText(caption, text, ConfigureExceptionMessage(ref exception));

            PreDisplayConfiguration();

        }

        /// <summary>
        /// Pipes the content of a System.Exception object into the MessageBoxEx UI, 
        /// overriding the message and title bar and supplying the chosen buttons 
        /// </summary>
        /// <param name="exception"></param>
        internal MsgBoxExDialog(string text, string caption, Exception exception, MessageBoxButtons buttons)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(ExtendedMessageBoxIcon.Hand);
            ConfigureText(caption, text, ConfigureExceptionMessage(ref exception));


            PreDisplayConfiguration();
        }

        internal MsgBoxExDialog(string text, string caption, Exception exception, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(icon);
            ConfigureText(caption, text, ConfigureExceptionMessage(ref exception));

            PreDisplayConfiguration();
        }

        internal MsgBoxExDialog(string text, string caption, Exception exception, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons, defaultButton);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(icon);
            ConfigureText(caption, text, ConfigureExceptionMessage(ref exception));

            PreDisplayConfiguration();

        }

        /// <summary>
        /// Pipes the content of a System.Exception object into the MessageBoxEx UI, 
        /// overriding the message with a user supplied string
        /// </summary>
        /// <param name="exception"></param>
        internal MsgBoxExDialog(string caption, Exception exception, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(icon);
            // The two-argument ConfigureText takes (caption, text), so the formatted stack traces
            // become the visible body and the additional information is empty. lnkMore is then
            // hidden and the traces count toward the STEP 05 size thresholds.
            ConfigureText(caption, ConfigureExceptionMessage(ref exception));

            PreDisplayConfiguration();

        }
        internal MsgBoxExDialog(string caption, Exception exception, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons, defaultButton);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(icon);
            ConfigureText(caption, ConfigureExceptionMessage(ref exception));

            PreDisplayConfiguration();

        }

        #endregion
        #region Overloaded Constructors (System.Data.SqlClient.SqlException)

        /// <summary>
        /// Pipes the content of a System.Data.SqlClient.SqlException object into the MessageBoxEx UI.
        /// </summary>
        /// <param name="sqlException"></param>
        internal MsgBoxExDialog(System.Data.SqlClient.SqlException sqlException)
        {

            InitializeComponent();

            ConfigureButtons(MessageBoxButtons.OK);
            ConfigureDefaultButton(MessageBoxButtons.OK);
            ConfigureEnterAndEscapeButtons(MessageBoxButtons.OK);
            ConfigureIcon(ExtendedMessageBoxIcon.Hand);
            // The same two-argument form applies here. The title is the SQL message, the formatted
            // SQL details are the body, and there is no expandable section.
            ConfigureText(sqlException.Message, ConfigureSqlExceptionMessage(ref sqlException));

            PreDisplayConfiguration();

        }
        internal MsgBoxExDialog(string text, System.Data.SqlClient.SqlException sqlException)
        {

            InitializeComponent();

            ConfigureButtons(MessageBoxButtons.OK);
            ConfigureDefaultButton(MessageBoxButtons.OK);
            ConfigureEnterAndEscapeButtons(MessageBoxButtons.OK);
            ConfigureIcon(ExtendedMessageBoxIcon.Hand);
            ConfigureText(sqlException.Message, text, ConfigureSqlExceptionMessage(ref sqlException));

            PreDisplayConfiguration();

        }
        internal MsgBoxExDialog(string text, string caption, System.Data.SqlClient.SqlException sqlException)
        {

            InitializeComponent();

            ConfigureButtons(MessageBoxButtons.OK);
            ConfigureDefaultButton(MessageBoxButtons.OK);
            ConfigureEnterAndEscapeButtons(MessageBoxButtons.OK);
            ConfigureIcon(ExtendedMessageBoxIcon.Hand);
            ConfigureText(caption, text, ConfigureSqlExceptionMessage(ref sqlException));

            PreDisplayConfiguration();

        }

        internal MsgBoxExDialog(string text, string caption, System.Data.SqlClient.SqlException sqlException, MessageBoxButtons buttons)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(ExtendedMessageBoxIcon.Hand);
            ConfigureText(caption, text, ConfigureSqlExceptionMessage(ref sqlException));

            PreDisplayConfiguration();
        }

        internal MsgBoxExDialog(string text, string caption, System.Data.SqlClient.SqlException sqlException, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(icon);
            ConfigureText(caption, text, ConfigureSqlExceptionMessage(ref sqlException));

            PreDisplayConfiguration();
        }

        internal MsgBoxExDialog(string text, string caption, System.Data.SqlClient.SqlException sqlException, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons, defaultButton);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(icon);
            ConfigureText(caption, text, ConfigureSqlExceptionMessage(ref sqlException));

            PreDisplayConfiguration();

        }

        internal MsgBoxExDialog(string caption, System.Data.SqlClient.SqlException sqlException, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(icon);
            ConfigureText(caption, ConfigureSqlExceptionMessage(ref sqlException));

            PreDisplayConfiguration();
        }

        internal MsgBoxExDialog(string caption, System.Data.SqlClient.SqlException sqlException, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton)
        {

            InitializeComponent();

            ConfigureButtons(buttons);
            ConfigureDefaultButton(buttons, defaultButton);
            ConfigureEnterAndEscapeButtons(buttons);
            ConfigureIcon(icon);
            ConfigureText(caption, ConfigureSqlExceptionMessage(ref sqlException));

            PreDisplayConfiguration();

        }

        #endregion
        /// <summary>
		/// Allows the caller of thsi MessageBoxEx form to choose which buttons it wishes to use from the standard MessageBox combintions 
		/// </summary>
		/// <param name="buttons"></param>
		private void ConfigureButtons(MessageBoxButtons buttons) {

			// Buttons read right to left in pnlNavigate: btnOne at x=362 is rightmost, btnTwo is
			// at 281 and btnThree at 200. Each set puts its affirmative choice leftmost, e.g.
			// YesNoCancel shows Yes | No | Cancel and AbortRetryIgnore shows Abort | Retry |
			// Ignore. The DialogResult set on each button is what the form returns when that
			// button is clicked.
			switch ( buttons ) {

				case MessageBoxButtons.AbortRetryIgnore:

					btnOne.Text = "&Ignore";
					btnOne.Enabled = true;
					btnOne.Visible = true;
					btnOne.DialogResult = DialogResult.Ignore;

					btnTwo.Text = "&Retry";
					btnTwo.Enabled = true;
					btnTwo.Visible = true;
					btnTwo.DialogResult = DialogResult.Retry;

					btnThree.Text = "&Abort";
					btnThree.Enabled = true;
					btnThree.Visible = true;
					btnThree.DialogResult = DialogResult.Abort;
					
					break;

				case MessageBoxButtons.OK:

					btnOne.Text = "&OK";
					btnOne.Enabled = true;
					btnOne.Visible = true;
					btnOne.DialogResult = DialogResult.OK;

					// Unused buttons are hidden, disabled and carry DialogResult.None.
					btnTwo.Text = "";
					btnTwo.Enabled = false;
					btnTwo.Visible = false;
					btnTwo.DialogResult = DialogResult.None;

					btnThree.Text = "";
					btnThree.Enabled = false;
					btnThree.Visible = false;
					btnThree.DialogResult = DialogResult.None;
					
					break;

				case MessageBoxButtons.OKCancel:
				
					btnOne.Text = "&Cancel";
					btnOne.Enabled = true;
					btnOne.Visible = true;
					btnOne.DialogResult = DialogResult.Cancel;
					
					btnTwo.Text = "&OK";
					btnTwo.Enabled = true;
					btnTwo.Visible = true;
					btnTwo.DialogResult = DialogResult.OK;

					btnThree.Text = "";
					btnThree.Enabled = false;
					btnThree.Visible = false;
					btnThree.DialogResult = DialogResult.None;
					
					break;

				case MessageBoxButtons.RetryCancel:

					btnOne.Text = "&Cancel";
					btnOne.Enabled = true;
					btnOne.Visible = true;
					btnOne.DialogResult = DialogResult.Cancel;

					btnTwo.Text = "&Retry";
					btnTwo.Enabled = true;
					btnTwo.Visible = true;
					btnTwo.DialogResult = DialogResult.Retry;

					btnThree.Text = "";
					btnThree.Enabled = false;
					btnThree.Visible = false;
					btnThree.DialogResult = DialogResult.None;
					
					break;

				case MessageBoxButtons.YesNo:

					btnOne.Text = "&No";
					btnOne.Enabled = true;
					btnOne.Visible = true;
					btnOne.DialogResult = DialogResult.No;

					btnTwo.Text = "&Yes";
					btnTwo.Enabled = true;
					btnTwo.Visible = true;
					btnTwo.DialogResult = DialogResult.Yes;

					btnThree.Text = "";
					btnThree.Enabled = false;
					btnThree.Visible = false;
					btnThree.DialogResult = DialogResult.None;
					
					break;

				case MessageBoxButtons.YesNoCancel:

					btnOne.Text = "&Cancel";
					btnOne.Enabled = true;
					btnOne.Visible = true;
					btnOne.DialogResult = DialogResult.Cancel;

					btnTwo.Text = "&No";
					btnTwo.Enabled = true;
					btnTwo.Visible = true;
					btnTwo.DialogResult = DialogResult.No;

					btnThree.Text = "&Yes";
					btnThree.Enabled = true;
					btnThree.Visible = true;
					btnThree.DialogResult = DialogResult.Yes;

					break;

				// This is reached only by a value outside the six MessageBoxButtons members, such
				// as a cast integer, and falls back to a single OK.
				default:

					btnOne.Text = "&OK";
					btnOne.Enabled = true;
					btnOne.Visible = true;
					btnOne.DialogResult = DialogResult.OK;

					btnTwo.Text = "";
					btnTwo.Enabled = false;
					btnTwo.Visible = false;
					btnTwo.DialogResult = DialogResult.None;

					btnThree.Text = "";
					btnThree.Enabled = false;
					btnThree.Visible = false;
					btnThree.DialogResult = DialogResult.None;
					
					break;
			}

		}

        /// <summary>
        /// Configures the buttons that are associated with the ENTER and ESCAPE keys
        /// </summary>
        /// <param name="buttons"></param>
        private void ConfigureEnterAndEscapeButtons(MessageBoxButtons buttons)
        {

            // Enter triggers AcceptButton and Escape triggers CancelButton. Enter always maps to
            // the leftmost visible button (Abort, OK, Retry or Yes). CancelButton is assigned only
            // for OKCancel and YesNoCancel; for every other set it is null.
            switch (buttons)
            {

                case MessageBoxButtons.AbortRetryIgnore:

                    AcceptButton = btnThree;
                    CancelButton = null;

                    break;

                case MessageBoxButtons.OK:

                    AcceptButton = btnOne;
                    CancelButton = null;

                    break;

                case MessageBoxButtons.OKCancel:

                    AcceptButton = btnTwo;
                    CancelButton = btnOne;

                    break;

                case MessageBoxButtons.RetryCancel:

                    AcceptButton = btnTwo;
                    CancelButton = null;

                    break;

                case MessageBoxButtons.YesNo:

                    AcceptButton = btnTwo;
                    CancelButton = null;

                    break;

                case MessageBoxButtons.YesNoCancel:

                    AcceptButton = btnThree;
                    CancelButton = btnOne;
                    
                    break;

                // For a value outside the six members, neither key is bound, even though
                // ConfigureButtons still shows an OK button.
                default:

                    break;
            }

        }

        /// <summary>
		/// Sets the Default Button property.
		/// </summary>
		/// <param name="buttons"></param>
		private void ConfigureDefaultButton(MessageBoxButtons buttons) {

			// This focuses the same button that ConfigureEnterAndEscapeButtons makes the
			// AcceptButton, so the overloads without a default-button argument behave like
			// Button1.
			switch ( buttons ) {

				case MessageBoxButtons.AbortRetryIgnore:

					btnThree.Focus();

					break;

				case MessageBoxButtons.OK:

					btnOne.Focus();
						
					break;

				case MessageBoxButtons.OKCancel:

					btnTwo.Focus();
					break;

				case MessageBoxButtons.RetryCancel:

					btnTwo.Focus();
						
					break;

				case MessageBoxButtons.YesNo:

					btnTwo.Focus();
					
					break;

				case MessageBoxButtons.YesNoCancel:

					btnThree.Focus();
						
					break;
			}		
		}

		/// <summary>
		/// Allows the caller to change the default button
		/// </summary>
		/// <param name="buttons"></param>
		/// <param name="defaultButton"></param>
		private void ConfigureDefaultButton(MessageBoxButtons buttons, MessageBoxDefaultButton defaultButton) {

			// Button1, Button2 and Button3 count from the left of the visible buttons, so the same
			// value maps to btnThree, btnTwo or btnOne depending on how many buttons the set
			// shows. When a set has fewer buttons than requested, focus goes to its leftmost
			// button: Button2 and Button3 with OK focus btnOne, and Button3 with OKCancel,
			// RetryCancel or YesNo focuses btnTwo. AcceptButton is not changed here.
			switch ( defaultButton ) {

				case MessageBoxDefaultButton.Button1:

					switch ( buttons ) {

						case MessageBoxButtons.AbortRetryIgnore:

							btnThree.Focus();
							break;

						case MessageBoxButtons.OK:

							btnOne.Focus();
							break;

						case MessageBoxButtons.OKCancel:

							btnTwo.Focus();
							break;

						case MessageBoxButtons.RetryCancel:

							btnTwo.Focus();
							break;

						case MessageBoxButtons.YesNo:

							btnTwo.Focus();
							break;

						case MessageBoxButtons.YesNoCancel:

							btnThree.Focus();
							break;
					}

					break;

				case MessageBoxDefaultButton.Button2:

					switch ( buttons ) {

						case MessageBoxButtons.AbortRetryIgnore:

							btnTwo.Select();

							break;

						case MessageBoxButtons.OK:

							btnOne.Select();

							break;

						case MessageBoxButtons.OKCancel:

							btnOne.Select();

							break;

						case MessageBoxButtons.RetryCancel:

							btnOne.Select();
				
							break;

						case MessageBoxButtons.YesNo:

							btnOne.Select();

							break;

						case MessageBoxButtons.YesNoCancel:

							btnTwo.Select();

							break;
					}

					break;

				case MessageBoxDefaultButton.Button3:

					switch ( buttons ) {

						case MessageBoxButtons.AbortRetryIgnore:

							btnOne.Select();
							break;

						case MessageBoxButtons.OK:

							btnOne.Select();
							break;

						case MessageBoxButtons.OKCancel:

							btnTwo.Select();
							break;

						case MessageBoxButtons.RetryCancel:

							btnTwo.Select();

							break;

						case MessageBoxButtons.YesNo:

							btnTwo.Select();

							break;

						case MessageBoxButtons.YesNoCancel:

							btnOne.Select();

							break;
					}

					break;
			}	
		}

		/// <summary>
		/// Allows the caller of this MessageBoxEx.Show to choose which icon it wishes to use from the standard MessageBox combintions 
		/// </summary>
		/// <param name="icon"></param>
		private void ConfigureIcon(ExtendedMessageBoxIcon icon) {

			// None and any unrecognised value leave picIcon.Image null, which STEP 03 of
			// PreDisplayConfiguration treats as no icon and hides the picture box. Hand shows the
			// Error system icon. ToBitmap creates a new bitmap on every call.
			switch ( icon ) {

                case ExtendedMessageBoxIcon.None:
					picIcon.Image = null;
					break;

				case ExtendedMessageBoxIcon.Hand:
					picIcon.Image = SystemIcons.Error.ToBitmap();
					break;

				case ExtendedMessageBoxIcon.Question:
					picIcon.Image = SystemIcons.Question.ToBitmap();
					break;

				case ExtendedMessageBoxIcon.Exclamation:
					picIcon.Image = SystemIcons.Exclamation.ToBitmap();
					break;

				case ExtendedMessageBoxIcon.Information:
					picIcon.Image = SystemIcons.Information.ToBitmap();
					break;

				case ExtendedMessageBoxIcon.Shield:
					picIcon.Image = SystemIcons.Shield.ToBitmap();
					break;

				case ExtendedMessageBoxIcon.Application:
					picIcon.Image = SystemIcons.Application.ToBitmap();
					break;

				case ExtendedMessageBoxIcon.WinLogo:
					picIcon.Image = SystemIcons.WinLogo.ToBitmap();
					break;

				default:
					picIcon.Image = null;
					break;

			}

		}

        /// <summary>
        /// Stub-style call to the private overloaded method ConfigureText;
        /// supplies all the parameters with default empty string values.
        /// </summary>
        /// <param name="text"></param>
        private void ConfigureText(string text) { ConfigureText("", text); }

        /// <summary>
		/// Allows the caller of the MessageBoxEx form to write the Title Bar text, and main message to the UI;
        /// Overloaded by a stub-style method that supplies all parameters with default empty strings.
		/// </summary>
		/// <param name="text"></param>
		/// <param name="caption"></param>
        private void ConfigureText(string caption, string text)
        {
            // Empty additional text means there are no details, so lnkMore stays hidden.
            ConfigureText(caption, text, "");
        }

		/// <summary>
		/// Allows the caller to supply message and title bar strings in which they can explicitly handle for empty strings in the runtime.
		/// </summary>
		/// <param name="caption"></param>
		/// <param name="text"></param>
		/// <param name="additionalText"></param>
		private void ConfigureText(string caption, string text, string additionalText) {
			
			// Nulls become empty strings here. Later code calls Length and StartsWith on
			// SuppliedCaption, SuppliedMessage and AdditionalInformation without null checks and
			// relies on this.
			if ( caption != null ) { SuppliedCaption = caption; } 
			else { SuppliedCaption = ""; }

			if ( text != null ) { SuppliedMessage = text; } 
			else { SuppliedMessage = ""; }
			
			//	Actually use them.
			lblTitle.Text = SuppliedCaption;
			// The body shows only the supplied message. The details are joined in only while
			// expanded (lnkMore_Click), so the sizing in PreDisplayConfiguration measures the
			// message alone.
			txtMessage.Text = SuppliedMessage;

			//	Allow more calls to store and use them.
			if ( additionalText != null ) { AdditionalInformation = additionalText; } 
			else { AdditionalInformation = ""; }

		}

        /// <summary>
		/// Sorts sets of variables out for legibility friendliness when the MessageBoxEx object is used to display exceptions. This method is the "display version" of the . . .
        /// </summary>
        /// <param name="exception"></param>
        /// <returns></returns>
        private string ConfigureExceptionMessage(ref Exception exception)
        {
			
			// The outer message is not repeated because the dialog already shows it, so the
			// details begin with the outer stack trace.
			string strReturn = "";

            // StackTrace is null for an exception that was never thrown. Concatenating null adds
            // nothing, so the details may then start directly with a separator.
            strReturn += exception.StackTrace;

			// This walks the whole InnerException chain, outermost first. Each entry is a
			// separator line, an "Error Message:" line, a blank line, then that exception's stack
			// trace.
			for ( Exception ex = exception.InnerException ; ex != null ; ex = ex.InnerException ) {
				try {

					strReturn += "\r\n=========================\r\n";
					
					strReturn = strReturn + "Error Message:    " + ex.Message + "\r\n\r\n";
					strReturn += ex.StackTrace;

				} catch (Exception) {
					
					// This is the fallback when reading an inner exception's Message or StackTrace
					// throws. The separator from the try block is already appended, so a second
					// separator precedes ex.ToString().
					strReturn += "\r\n=========================\r\n";
					strReturn += ex.ToString();

				}
			}

			return strReturn;

		}

        /// <summary>
		/// Sorts sets of variables out for legibility friendliness when the MessageBoxEx object is used to display exceptions. This method is the "display version" of the . . .
        /// </summary>
        /// <param name="exception"></param>
        /// <returns></returns>
        private string ConfigureSqlExceptionMessage(ref SqlException sqlException)
        {

            string strReturn = "";

            // Number, Class, Procedure and LineNumber come from the first SqlError of the
            // exception. The labels are padded so the values line up in a fixed-width font, e.g.
            // "Severity Level:   16" under "SQL Error Number: 2".
            strReturn = "SQL Error Number: " + sqlException.Number.ToString() + "\r\n";
            strReturn = strReturn + "Severity Level:   " + sqlException.Class.ToString() + "\r\n";
            strReturn = strReturn + "Stored Procedure: " + sqlException.Procedure + " (Line " + sqlException.LineNumber.ToString() + ")\r\n";
            strReturn = strReturn + "Error Message:    " + sqlException.Message + "\r\n\r\n";
            strReturn += sqlException.StackTrace;

			// Every inner exception is cast to SqlException. A non-SQL inner exception makes the
			// cast throw InvalidCastException after the separator is already appended, so that
			// entry gets a second separator from the catch and then ex.ToString().
			for ( Exception ex = sqlException.InnerException ; ex != null ; ex = ex.InnerException ) {
				try {

					strReturn += "\r\n=========================\r\n";
					strReturn = strReturn + "SQL Error Number: " + ((SqlException)ex).Number.ToString() + "\r\n";
					strReturn = strReturn + "Severity Level:   " + ((SqlException)ex).Class.ToString() + "\r\n";
					strReturn = strReturn + "Stored Procedure: " + ((SqlException)ex).Procedure + " (Line " + ((SqlException)ex).LineNumber.ToString() + ")\r\n";
					strReturn = strReturn + "Error Message:    " + ((SqlException)ex).Message + "\r\n\r\n";
					strReturn += ex.StackTrace;

				} catch (Exception) {
					
					strReturn += "\r\n=========================\r\n";
					strReturn += ex.ToString();

				}
			}

			return strReturn;

		}
		/// <summary>
		/// Performs configuration of the dialog prior to display
		/// </summary>
		private void PreDisplayConfiguration(){

			Cursor.Current = Cursors.WaitCursor;

			//	Always reset this:
			IsShowingMoreInformation = false;

			//	STEP 01
			//	Adjust the moreinformation button visibility

			//	Only visible if we have something to show.
			if ( AdditionalInformation.Length > 0 ) {
				
				// The link shows only when there are details, which only the exception
				// constructors with a separate text argument supply.
				lnkMore.Enabled = true;
				lnkMore.Visible = true;
			
			} else {
				
				lnkMore.Enabled = false;
				lnkMore.Visible = false;
			
			}

			//	STEP 02

			//	If Windows Vista/7/8, set the fonts to be Segoe UI instead of MS Sans Serif (which is version-unsafe).
			if ( System.Environment.OSVersion.Version.Major >= 6 ) {
				
				// An OSVersion major of 6 or more means Vista or later. Body and buttons get 9 pt
				// and the title 12 pt, replacing the designer's Tahoma fonts.
				Font = new System.Drawing.Font("Segoe UI", 9.0f, FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(0));
				txtMessage.Font = new System.Drawing.Font("Segoe UI", 9.0f, FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(0));
				lblTitle.Font = new System.Drawing.Font("Segoe UI", 12.0f, FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(0));
				
				btnOne.Font = new System.Drawing.Font("Segoe UI", 9.0f, FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(0));
				btnTwo.Font = new System.Drawing.Font("Segoe UI", 9.0f, FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(0));
				btnThree.Font = new System.Drawing.Font("Segoe UI", 9.0f, FontStyle.Regular, GraphicsUnit.Point, Convert.ToByte(0));
				
				lblTitle.Padding = new Padding(3, 0, 0, 0);

			}

			//	STEP 03

			//	Rearrange the UI if there is no icon
			if ( picIcon.Image == null ) {
				
				picIcon.Visible = false;
				
				// Without an icon the title moves to x=27, the same left edge as txtMessage, and
				// widens from 363 to 410. Both variants end at x=437 (27+410 and 74+363), matching
				// the message box's right edge.
				lblTitle.Location = new Point(27, 27);
				lblTitle.Size = new System.Drawing.Size(410, 19);
				
			} else {
				
				picIcon.Visible = true;
				
				lblTitle.Location = new System.Drawing.Point(74, 27);
				lblTitle.Size = new System.Drawing.Size(363, 19);
			
			}

			//	STEP 04
			//	Adjust the UI if there's no title. This will force the robot to show just the message, no title, nicely centered in the player:
			if ( lblTitle.Text.Length == 0 ) {

				// With no title, pnlUI collapses to height 0 so the body panel rises to the top.
				// The form drops from 240 to 176 high, and the message box shrinks to 56 and moves
				// to y=18 to sit centred. Exception dialogs whose message is empty also take this
				// branch.
				pnlUI.Size = new Size(pnlUI.Size.Width, 0);
				// Size is the outer form size including the border, not the 464x252 ClientSize the
				// designer sets.
				Size = new Size(470, 176);

				txtMessage.Size = new Size(txtMessage.Size.Width, 56);
				txtMessage.Location = new Point(27, 18);

			} else {

				Size = new Size(470, 240);

			}

			//	STEP 05
			//	Width and width-length threshold adjustments
			if ( txtMessage.Text.Length < 52 ) { Size = new Size(Size.Width - 35, Size.Height); }

			// All three checks compound on the size chosen in STEP 04 and measure the supplied
			// message only. A message under 52 characters narrows the form by 35, over 260 adds 60
			// of height, and over 380 adds a further 80. For example, a 400-character message with
			// a title goes from 470x240 to 470x380, and a 30-character one without a title ends at
			// 435x176.
			if ( txtMessage.Text.Length > 260 ) { Size = new Size(Size.Width, Size.Height + 60); }
	
			if ( txtMessage.Text.Length > 380 ) { Size = new Size(Size.Width, Size.Height + 80); }

			// Refresh repaints at the final size before the steps below. Those steps play the
			// Exclamation sound regardless of the icon and set TopMost, which the designer already
			// sets.
			Refresh();

			//	STEP 06
			//	Now display the box, play a system sound per MSDN, like modal MessageBox.Show()

			//	Display ON TOP
			TopMost = true;

			//	Effectively play the "Exclamation" system sound here:
			SystemSounds.Exclamation.Play();

			//	Effectively Activate() and Focus() or the ShowDialog() method is FUCKED.
			BringToFront();

			//	return the cursor to normal:
			Cursor.Current = Cursors.Default;

		}

		/// <summary>
		/// Hover shows the coloured save image (2) and leaving restores the grey one (3).
		/// </summary>
		private void lnkSave_MouseEnter(object sender, EventArgs e){

			lnkSave.ImageIndex = 2;

		}

		private void lnkSave_MouseLeave(object sender, EventArgs e){

			lnkSave.ImageIndex = 3;

		}

		/// <summary>
		/// Show a SaveFileDialog and let the user create a text or an HTML file with the content of the MessageBoxEx.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void lnkSave_Click(object sender, EventArgs e) {

			//	Get the filename to save in:
			if ( sfdSaveMessage.ShowDialog(this) == DialogResult.OK ) {

				// Nothing is built or written unless the user confirms a file name.
				Cursor.Current = Cursors.WaitCursor;

				//	STEP 01
				string strSave = "";

				//	We use this string because - if both the Title Bar and the message content are non-empty - 
				//	then they're usually identical. If not, they're usually different. So we need to take both into account.
				if ( SuppliedCaption.Length > 0 && !SuppliedMessage.StartsWith(SuppliedCaption) ) {
					// The caption is written only when it is non-empty and not a prefix of the
					// message. StartsWith here compares with the current culture. For example,
					// caption "Timeout" with message "Timeout expired." writes only the message.
					strSave += SuppliedCaption + "\r\n\r\n";
				}

				//	STEP 02
				

				//	Merge the Message text and some new line characters
				strSave += SuppliedMessage;

				//	STEP 02
				//	Handle the additional inforamtionpanel
				if ( SuppliedMessage.Length > 0 ) {
					//	Attach it
					strSave = strSave + "\r\n\r\n" + AdditionalInformation;
				} else {
					// The blank line before the details is added only when there is a message.
					// Unlike lnkCopy_Click this branch does not test AdditionalInformation, so
					// with no details the file ends in two line breaks.
					strSave += AdditionalInformation;
				}

				//	STEP 04
				//	Save the damned string
				SaveAs.Save(sfdSaveMessage.FileName, strSave);


				//	STEP 05 - return the cursor to normal
				Cursor.Current = Cursors.Default;

			}


		}

		/// <summary>
		/// Hover shows the coloured copy image (0) and leaving restores the grey one (1).
		/// </summary>
		private void lnkCopy_MouseEnter(object sender, EventArgs e){

			lnkCopy.ImageIndex = 0;

		}

		private void lnkCopy_MouseLeave(object sender, EventArgs e){

			lnkCopy.ImageIndex = 1;

		}

		/// <summary>
		/// Copy the message info to the clipboard.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void lnkCopy_Click(object sender, EventArgs e) {

			Cursor.Current = Cursors.WaitCursor;

			//	STEP 01
			string strSave = "";

			//	We use this string because - if both the Title Bar and the message content are non-empty - 
			//	then they're usually identical. If not, they're usually different. So we need to take both into account.
			if ( SuppliedCaption.Length > 0 && !SuppliedMessage.StartsWith(SuppliedCaption) ) {
				// This uses the same caption rule as lnkSave_Click.
				strSave += SuppliedCaption + "\r\n\r\n";
			}

			//	STEP 02

			//	Merge the Message text and some new line characters
			strSave += SuppliedMessage;

			//	STEP 02
			//	Handle the additional inforamtionpanel
			if ( AdditionalInformation.Length > 0 ) {
				//	Attach it
				if ( SuppliedMessage.Length > 0 ) {

					// Details are appended only when present, after a blank line if there is a
					// message. The copied text is the same whether the details are expanded or
					// collapsed, because it is built from the stored fields, not from txtMessage.
					strSave = strSave + "\r\n\r\n" + AdditionalInformation;
				
				} else {
					strSave += AdditionalInformation;
				}
			}

			//	STEP 04
			//	Save the damned string
			Clipboard.SetText(strSave);

			//	STEP 05 - return the cursor to normal
			Cursor.Current = Cursors.Default;


		}

		/// <summary>
		/// The image shows what a click will do: next page while collapsed (4 on hover, 5 at rest)
		/// and previous page while expanded (6 on hover, 7 at rest). The indices follow the key
		/// order set on imlActionIcons.
		/// </summary>
		private void lnkMore_MouseEnter(object sender, EventArgs e){
			
			if ( IsShowingMoreInformation ) {

				lnkMore.ImageIndex = 6;

			} else {

				lnkMore.ImageIndex = 4;

			}

		}

		private void lnkMore_MouseLeave(object sender, EventArgs e){

			if ( IsShowingMoreInformation ) {

				lnkMore.ImageIndex = 7;

			} else {

				lnkMore.ImageIndex = 5;

			}

		}

		/// <summary>
		/// This follows a MessageBoxEx modal form convention; clicking "more information" shows you the exception Message, StackTrace, InnerException and formats it nicely.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void lnkMore_Click(object sender, EventArgs e) {

			Cursor.Current = Cursors.WaitCursor;

			// This toggles between the supplied message alone and the message plus details. The
			// form size never changes, so the details scroll inside the existing box.
			if ( IsShowingMoreInformation ) {

				//	Show only the supplied message again
				txtMessage.Text = SuppliedMessage;
				
				//	Remove the border and the scroll bars, and scroll to the top:
				txtMessage.BorderStyle = BorderStyle.None;
				txtMessage.ScrollBars = ScrollBars.None;
				// A zero selection at position 0 puts the caret at the start, which scrolls the
				// box back to the top.
				txtMessage.SelectionStart = 0;
				txtMessage.SelectionLength = 0;

				//	Turn off the additional information:
				tipHover.SetToolTip(lnkMore, "Più informazioni");
				// This is the hover image, because the pointer is still over the link when it is
				// clicked.
				lnkMore.ImageIndex = 4;
				IsShowingMoreInformation = false;


			} else {

				//	Show information in the additional information nav bar panel:

				if ( SuppliedMessage.Length > 0 ) {
					//	Append it
					txtMessage.Text = SuppliedMessage + "\r\n" + AdditionalInformation;

				} else {
					//	Keep it isolated
					txtMessage.Text = AdditionalInformation;
				}

				//	Make a border, a scroll affordance, and scroll to the top:
				txtMessage.BorderStyle = BorderStyle.Fixed3D;
				// Expanded text joins message and details with a single line break, unlike the
				// blank line used for copy and save. The border and vertical scroll bar show that
				// the box can scroll.
				txtMessage.ScrollBars = ScrollBars.Vertical;
				txtMessage.SelectionStart = 0;
				txtMessage.SelectionLength = 0;

				tipHover.SetToolTip(lnkMore, "Meno informazioni");
				lnkMore.ImageIndex = 6;
				IsShowingMoreInformation = true;

			}

			Cursor.Current = Cursors.Default;

		}

		private void btnOne_Click(object sender, EventArgs e){

			// The result is set before Close so the caller of ShowDialog receives the choice.
			this.DialogResult = btnOne.DialogResult;

			Close();

		}

		private void btnTwo_Click(object sender, EventArgs e){

			this.DialogResult = btnTwo.DialogResult;

			Close();

		}

		private void btnThree_Click(object sender, EventArgs e){

			this.DialogResult = btnThree.DialogResult;

			Close();

		}

		private IContainer components;
		private System.Windows.Forms.Panel pnlBody;
		private System.Windows.Forms.TextBox txtMessage;
		private System.Windows.Forms.Panel pnlNavigate;
		private System.Windows.Forms.Button btnThree;
		private System.Windows.Forms.Button btnTwo;
		private System.Windows.Forms.Button btnOne;
		private System.Windows.Forms.LinkLabel lnkCopy;
		private System.Windows.Forms.ImageList imlActionIcons;
		private System.Windows.Forms.LinkLabel lnkSave;
		private System.Windows.Forms.SaveFileDialog sfdSaveMessage;
		private System.Windows.Forms.LinkLabel lnkMore;
		private System.Windows.Forms.ToolTip tipHover;
		/// <summary>
		/// Designed disabled and hidden, and nothing in this class changes it.
		/// </summary>
		private System.Windows.Forms.LinkLabel lnkHelp;
		private System.Windows.Forms.Panel pnlUI;
		private System.Windows.Forms.PictureBox picIcon;
		private System.Windows.Forms.Label lblTitle;

		/// <summary>
		/// Dispose the components of this instantiation of the MessageBoxEx object
		/// </summary>
		/// <param name="disposing"></param>
		protected override void Dispose(bool disposing) {

			// components owns imlActionIcons and tipHover, which were created with it. The
			// controls themselves are disposed by base.Dispose through Controls.
			if ( disposing && ( components != null ) ) {

				components.Dispose();

			}

			base.Dispose(disposing);

		}

		/// <summary>
		/// Runs a Visual Studio Platform method generated from SharpDevelop's Windows Forms WYSIWYG designer
		/// </summary>
		private void InitializeComponent() {

			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MsgBoxExDialog));
			this.pnlBody = new System.Windows.Forms.Panel();
			this.txtMessage = new System.Windows.Forms.TextBox();
			this.pnlNavigate = new System.Windows.Forms.Panel();
			this.lnkMore = new System.Windows.Forms.LinkLabel();
			this.imlActionIcons = new System.Windows.Forms.ImageList(this.components);
			this.lnkCopy = new System.Windows.Forms.LinkLabel();
			this.lnkSave = new System.Windows.Forms.LinkLabel();
			this.btnThree = new System.Windows.Forms.Button();
			this.btnTwo = new System.Windows.Forms.Button();
			this.btnOne = new System.Windows.Forms.Button();
			this.sfdSaveMessage = new System.Windows.Forms.SaveFileDialog();
			this.tipHover = new System.Windows.Forms.ToolTip(this.components);
			this.lnkHelp = new System.Windows.Forms.LinkLabel();
			this.pnlUI = new System.Windows.Forms.Panel();
			this.picIcon = new System.Windows.Forms.PictureBox();
			this.lblTitle = new System.Windows.Forms.Label();
			this.pnlBody.SuspendLayout();
			this.pnlNavigate.SuspendLayout();
			this.pnlUI.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.picIcon)).BeginInit();
			this.SuspendLayout();
			// 
			// pnlBody
			// 
			this.pnlBody.BackColor = System.Drawing.Color.White;
			this.pnlBody.Controls.Add(this.txtMessage);
			this.pnlBody.Dock = System.Windows.Forms.DockStyle.Fill;
			this.pnlBody.Location = new System.Drawing.Point(0, 64);
			this.pnlBody.Name = "pnlBody";
			this.pnlBody.Size = new System.Drawing.Size(464, 129);
			this.pnlBody.TabIndex = 7;
			// 
			// txtMessage
			// 
			this.txtMessage.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
			| System.Windows.Forms.AnchorStyles.Left) 
			| System.Windows.Forms.AnchorStyles.Right)));
			this.txtMessage.BackColor = System.Drawing.Color.White;
			this.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.None;
			this.txtMessage.Cursor = System.Windows.Forms.Cursors.Default;
			this.txtMessage.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.txtMessage.Location = new System.Drawing.Point(27, 6);
			this.txtMessage.Margin = new System.Windows.Forms.Padding(18, 3, 18, 3);
			this.txtMessage.Multiline = true;
			this.txtMessage.Name = "txtMessage";
			this.txtMessage.ReadOnly = true;
			this.txtMessage.Size = new System.Drawing.Size(410, 114);
			this.txtMessage.TabIndex = 0;
			this.txtMessage.TabStop = false;
			this.txtMessage.Text = "Message";
			// 
			// pnlNavigate
			// 
			this.pnlNavigate.BackColor = System.Drawing.SystemColors.Control;
			this.pnlNavigate.Controls.Add(this.lnkMore);
			this.pnlNavigate.Controls.Add(this.lnkCopy);
			this.pnlNavigate.Controls.Add(this.lnkSave);
			this.pnlNavigate.Controls.Add(this.btnThree);
			this.pnlNavigate.Controls.Add(this.btnTwo);
			this.pnlNavigate.Controls.Add(this.btnOne);
			this.pnlNavigate.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.pnlNavigate.Location = new System.Drawing.Point(0, 193);
			this.pnlNavigate.Name = "pnlNavigate";
			this.pnlNavigate.Size = new System.Drawing.Size(464, 59);
			this.pnlNavigate.TabIndex = 6;
			// 
			// lnkMore
			// 
			this.lnkMore.ImageKey = "NextPageHS_grey.png";
			this.lnkMore.ImageList = this.imlActionIcons;
			this.lnkMore.Location = new System.Drawing.Point(77, 18);
			this.lnkMore.Margin = new System.Windows.Forms.Padding(6, 0, 3, 0);
			this.lnkMore.Name = "lnkMore";
			this.lnkMore.Size = new System.Drawing.Size(16, 23);
			this.lnkMore.TabIndex = 5;
			this.tipHover.SetToolTip(this.lnkMore, "Più Informazioni");
			this.lnkMore.MouseLeave += new System.EventHandler(this.lnkMore_MouseLeave);
			this.lnkMore.Click += new System.EventHandler(this.lnkMore_Click);
			this.lnkMore.MouseEnter += new System.EventHandler(this.lnkMore_MouseEnter);
			// 
			// imlActionIcons
			// 
			this.imlActionIcons.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imlActionIcons.ImageStream")));
			this.imlActionIcons.TransparentColor = System.Drawing.Color.Transparent;
			this.imlActionIcons.Images.SetKeyName(0, "CopyHS.png");
			this.imlActionIcons.Images.SetKeyName(1, "CopyHS_grey.png");
			this.imlActionIcons.Images.SetKeyName(2, "saveHS.png");
			this.imlActionIcons.Images.SetKeyName(3, "saveHS_grey.png");
			this.imlActionIcons.Images.SetKeyName(4, "NextPageHS.png");
			this.imlActionIcons.Images.SetKeyName(5, "NextPageHS_grey.png");
			this.imlActionIcons.Images.SetKeyName(6, "PreviousPageHS.png");
			this.imlActionIcons.Images.SetKeyName(7, "PreviousPageHS_grey.png");
			// 
			// lnkCopy
			// 
			this.lnkCopy.ImageKey = "CopyHS_grey.png";
			this.lnkCopy.ImageList = this.imlActionIcons;
			this.lnkCopy.Location = new System.Drawing.Point(52, 18);
			this.lnkCopy.Name = "lnkCopy";
			this.lnkCopy.Size = new System.Drawing.Size(16, 23);
			this.lnkCopy.TabIndex = 4;
			this.tipHover.SetToolTip(this.lnkCopy, "Copia messaggio nella clipboard");
			this.lnkCopy.MouseLeave += new System.EventHandler(this.lnkCopy_MouseLeave);
			this.lnkCopy.Click += new System.EventHandler(this.lnkCopy_Click);
			this.lnkCopy.MouseEnter += new System.EventHandler(this.lnkCopy_MouseEnter);
			// 
			// lnkSave
			// 
			this.lnkSave.ImageKey = "saveHS_grey.png";
			this.lnkSave.ImageList = this.imlActionIcons;
			this.lnkSave.Location = new System.Drawing.Point(30, 18);
			this.lnkSave.Margin = new System.Windows.Forms.Padding(21, 0, 3, 0);
			this.lnkSave.Name = "lnkSave";
			this.lnkSave.Size = new System.Drawing.Size(16, 23);
			this.lnkSave.TabIndex = 3;
			this.tipHover.SetToolTip(this.lnkSave, "Salva il messaggio su un file");
			this.lnkSave.MouseLeave += new System.EventHandler(this.lnkSave_MouseLeave);
			this.lnkSave.Click += new System.EventHandler(this.lnkSave_Click);
			this.lnkSave.MouseEnter += new System.EventHandler(this.lnkSave_MouseEnter);
			// 
			// btnThree
			// 
			this.btnThree.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnThree.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btnThree.Location = new System.Drawing.Point(200, 18);
			this.btnThree.Margin = new System.Windows.Forms.Padding(3, 3, 3, 18);
			this.btnThree.Name = "btnThree";
			this.btnThree.Size = new System.Drawing.Size(75, 23);
			this.btnThree.TabIndex = 2;
			this.btnThree.Text = "Three";
			this.btnThree.UseVisualStyleBackColor = true;
			this.btnThree.Click += new System.EventHandler(this.btnThree_Click);
			// 
			// btnTwo
			// 
			this.btnTwo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnTwo.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btnTwo.Location = new System.Drawing.Point(281, 18);
			this.btnTwo.Margin = new System.Windows.Forms.Padding(3, 3, 3, 18);
			this.btnTwo.Name = "btnTwo";
			this.btnTwo.Size = new System.Drawing.Size(75, 23);
			this.btnTwo.TabIndex = 0;
			this.btnTwo.Text = "Two";
			this.btnTwo.UseVisualStyleBackColor = true;
			this.btnTwo.Click += new System.EventHandler(this.btnTwo_Click);
			// 
			// btnOne
			// 
			this.btnOne.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnOne.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btnOne.Location = new System.Drawing.Point(362, 18);
			this.btnOne.Margin = new System.Windows.Forms.Padding(3, 3, 18, 18);
			this.btnOne.Name = "btnOne";
			this.btnOne.Size = new System.Drawing.Size(75, 23);
			this.btnOne.TabIndex = 1;
			this.btnOne.Text = "One";
			this.btnOne.UseVisualStyleBackColor = true;
			this.btnOne.Click += new System.EventHandler(this.btnOne_Click);
			// 
			// sfdSaveMessage
			// 
			this.sfdSaveMessage.DefaultExt = "txt";
			this.sfdSaveMessage.Filter = "Text files|*.txt|HTML files|*.htm|All files|*.*";
			this.sfdSaveMessage.SupportMultiDottedExtensions = true;
			this.sfdSaveMessage.Title = "Save message";
			// 
			// lnkHelp
			// 
			this.lnkHelp.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.lnkHelp.Enabled = false;
			this.lnkHelp.Location = new System.Drawing.Point(437, 0);
			this.lnkHelp.Name = "lnkHelp";
			this.lnkHelp.Size = new System.Drawing.Size(27, 28);
			this.lnkHelp.TabIndex = 2;
			this.lnkHelp.Visible = false;
			// 
			// pnlUI
			// 
			this.pnlUI.BackColor = System.Drawing.Color.White;
			this.pnlUI.Controls.Add(this.picIcon);
			this.pnlUI.Controls.Add(this.lnkHelp);
			this.pnlUI.Controls.Add(this.lblTitle);
			this.pnlUI.Dock = System.Windows.Forms.DockStyle.Top;
			this.pnlUI.Location = new System.Drawing.Point(0, 0);
			this.pnlUI.Name = "pnlUI";
			this.pnlUI.Size = new System.Drawing.Size(464, 64);
			this.pnlUI.TabIndex = 5;
			// 
			// picIcon
			// 
			this.picIcon.Location = new System.Drawing.Point(27, 18);
			this.picIcon.Margin = new System.Windows.Forms.Padding(18, 18, 3, 3);
			this.picIcon.Name = "picIcon";
			this.picIcon.Size = new System.Drawing.Size(36, 36);
			this.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
			this.picIcon.TabIndex = 6;
			this.picIcon.TabStop = false;
			// 
			// lblTitle
			// 
			this.lblTitle.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
			| System.Windows.Forms.AnchorStyles.Right)));
			this.lblTitle.AutoEllipsis = true;
			this.lblTitle.Font = new System.Drawing.Font("Tahoma", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.lblTitle.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(51)))), ((int)(((byte)(153)))));
			this.lblTitle.Location = new System.Drawing.Point(74, 18);
			this.lblTitle.Margin = new System.Windows.Forms.Padding(8, 18, 18, 0);
			this.lblTitle.Name = "lblTitle";
			this.lblTitle.Size = new System.Drawing.Size(363, 36);
			this.lblTitle.TabIndex = 0;
			this.lblTitle.Text = "Caption";
			this.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// MsgBoxExDialog
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(464, 252);
			this.Controls.Add(this.pnlBody);
			this.Controls.Add(this.pnlNavigate);
			this.Controls.Add(this.pnlUI);
			this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "MsgBoxExDialog";
			this.ShowIcon = false;
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.TopMost = true;
			this.pnlBody.ResumeLayout(false);
			this.pnlBody.PerformLayout();
			this.pnlNavigate.ResumeLayout(false);
			this.pnlUI.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.picIcon)).EndInit();
			this.ResumeLayout(false);

		}

	}

}
