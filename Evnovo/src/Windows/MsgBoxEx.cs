/*
 * Wraps the creation, modal display and disposal of a MsgBoxExDialog behind static overloads. Each
 * overload returns how the user closed the dialog as a DialogResult. Every overload runs the same
 * sequence: build one dialog from its arguments, block in ShowDialog until the dialog closes, copy
 * the dialog's DialogResult into a local, dispose the dialog, and return the copy. There are three
 * families, Show for plain text, ShowException for Exception and ShowSqlException for
 * SqlException, and each overload has a twin that passes an IWin32Window owner to ShowDialog.
 * Overloads taking a standard MessageBoxIcon cast it numerically to ExtendedMessageBoxIcon, so
 * both icon types reach the same dialog constructors.
 */
using System;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace Evnovo.Windows {
  /// <summary>
  /// Keeps no fields, so every call builds and tears down its own dialog instance. One call never
  /// reuses or sees a form left by another, and nothing has to be set up before the first call.
  /// </summary>
  public static class MsgBoxEx {
    #region Normal
    #region Show
    #region string
    /// <summary>
    /// Passes only the text, leaving caption, buttons, icon and default button to the one-argument
    /// MsgBoxExDialog constructor. With no owner, WinForms makes the currently active window the
    /// owner, which may not be the form that triggered the message.
    /// </summary>
    public static DialogResult Show(string text) {
      // None is only a starting value: every path that returns overwrites it with the dialog's own
      // DialogResult, so the caller gets whatever value the dialog closed with.
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text);

      // ShowDialog blocks here until the dialog closes. Closing a modal form hides it rather than
      // disposing it, which is why the form can still be read on the next line and must be
      // disposed explicitly afterwards.
      dialog.ShowDialog();
      // Reads the property rather than ShowDialog's return value; both report how the dialog
      // ended. Copying it before Dispose keeps the returned value independent of the form after
      // teardown. Example: if the dialog ends with Yes, result becomes DialogResult.Yes;
      // dismissing a modal form with its close box gives Cancel.
      result = dialog.DialogResult;
      // Releases the form's window handle and child controls, since closing a modal form does not
      // do so. Every overload below repeats this step after copying the result.
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Same sequence as the one-argument overload, but the dialog is modal to the given window
    /// instead of whichever window happened to be active. A null literal as first argument is
    /// accepted by both Show(IWin32Window, string) and Show(string, string), so such a call is
    /// ambiguous and will not compile without a cast.
    /// </summary>
    public static DialogResult Show(IWin32Window owner, string text) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text);

      // The owner only affects which window the dialog is attached to; the result handling that
      // follows is identical to the ownerless overload.
      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Text and caption go to the constructor in that order. Swapping the two string arguments at a
    /// call site still compiles, but the message then appears as the title and the title as the
    /// message.
    /// </summary>
    public static DialogResult Show(string text, string caption) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Owner twin of the text-and-caption overload; the only difference is the ShowDialog(owner)
    /// call.
    /// </summary>
    public static DialogResult Show(IWin32Window owner, string text, string caption) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Buttons pass through unchanged. Which DialogResult values can come back depends on how
    /// MsgBoxExDialog turns the MessageBoxButtons value into buttons; for example, a YesNo choice
    /// would be expected to yield Yes or No.
    /// </summary>
    public static DialogResult Show(string text, string caption, MessageBoxButtons buttons) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, buttons);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Owner twin of the buttons overload; argument order and handling are otherwise identical.
    /// </summary>
    public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, buttons);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Takes the extended icon type directly, so no conversion happens and the value reaches the
    /// dialog exactly as passed.
    /// </summary>
    public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, buttons, icon);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Owner twin of the extended-icon overload.
    /// </summary>
    public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, buttons, icon);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Converts the standard icon by numeric cast: MessageBoxIcon.Warning, underlying value 48,
    /// becomes the ExtendedMessageBoxIcon value 48. The cast never throws; if
    /// ExtendedMessageBoxIcon has no member with that number, the dialog still receives the raw
    /// value. Because both icon overloads exist, passing the literal 0 as icon matches both and
    /// does not compile; pass a named member instead.
    /// </summary>
    public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, buttons, (ExtendedMessageBoxIcon)icon);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Owner twin of the standard-icon overload; it applies the same numeric cast before building
    /// the dialog.
    /// </summary>
    public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, buttons, (ExtendedMessageBoxIcon)icon);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Adds the default button, which passes through unchanged. For example, Button2 names the
    /// second button; how that maps to an actual control is decided inside MsgBoxExDialog.
    /// </summary>
    public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, buttons, icon, defaultButton);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Owner twin of the extended-icon, default-button overload.
    /// </summary>
    public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, buttons, icon, defaultButton);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Combines the numeric icon cast with the default button, so this reaches the same
    /// five-argument constructor as the ExtendedMessageBoxIcon variant above.
    /// </summary>
    public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, buttons, (ExtendedMessageBoxIcon)icon, defaultButton);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Last of the plain-text overloads; it uses the same cast and constructor as the one above but
    /// shows the dialog modal to the given owner.
    /// </summary>
    public static DialogResult Show(IWin32Window owner, string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, buttons, (ExtendedMessageBoxIcon)icon, defaultButton);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }
    #endregion
    #endregion
    #endregion
    #region Exception
    #region ShowException
    #region Exception
    /// <summary>
    /// Hands only the exception object to the dialog. Any message, caption, buttons or icon shown
    /// come from that constructor's own choices, and the whole exception is passed rather than just
    /// its Message, so the dialog can read any of its members.
    /// </summary>
    public static DialogResult ShowException(Exception error) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(error);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// A null literal as the only argument besides the exception still binds here, because the
    /// single-argument ShowException accepts only an Exception.
    /// </summary>
    public static DialogResult ShowException(IWin32Window owner, Exception error) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(error);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// The lone string here is message text, not a caption. A null literal first argument matches
    /// both this overload and ShowException(IWin32Window, Exception), so such a call is ambiguous;
    /// cast the null to string or IWin32Window.
    /// </summary>
    public static DialogResult ShowException(string text, Exception error) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, error);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Owner twin of the text-plus-exception overload.
    /// </summary>
    public static DialogResult ShowException(IWin32Window owner, string text, Exception error) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, error);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Argument order is text, caption, then the exception. The caption-first overloads further
    /// down take only one string before the exception, and they treat that string as the caption.
    /// </summary>
    public static DialogResult ShowException(string text, string caption, Exception error) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Owner twin of the text, caption and exception overload.
    /// </summary>
    public static DialogResult ShowException(IWin32Window owner, string text, string caption, Exception error) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Unlike Show, the exception sits between caption and buttons, so the buttons argument comes
    /// fourth here rather than third.
    /// </summary>
    public static DialogResult ShowException(string text, string caption, Exception error, MessageBoxButtons buttons) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error, buttons);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowException(IWin32Window owner, string text, string caption, Exception error, MessageBoxButtons buttons) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error, buttons);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Extended icon passes straight through, with no cast, to the six-argument exception
    /// constructor.
    /// </summary>
    public static DialogResult ShowException(string text, string caption, Exception error, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error, buttons, icon);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowException(IWin32Window owner, string text, string caption, Exception error, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error, buttons, icon);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Casts the standard icon numerically, so for example MessageBoxIcon.Error, value 16, arrives
    /// as the ExtendedMessageBoxIcon value 16.
    /// </summary>
    public static DialogResult ShowException(string text, string caption, Exception error, MessageBoxButtons buttons, MessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error, buttons, (ExtendedMessageBoxIcon)icon);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowException(IWin32Window owner, string text, string caption, Exception error, MessageBoxButtons buttons, MessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error, buttons, (ExtendedMessageBoxIcon)icon);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Adds a default button to the text, caption, exception, buttons and extended-icon set; all
    /// arguments pass through unchanged.
    /// </summary>
    public static DialogResult ShowException(string text, string caption, Exception error, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error, buttons, icon, defaultButton);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowException(IWin32Window owner, string text, string caption, Exception error, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error, buttons, icon, defaultButton);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Same as the overload above after the numeric icon cast, so both end in the same constructor.
    /// </summary>
    public static DialogResult ShowException(string text, string caption, Exception error, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error, buttons, (ExtendedMessageBoxIcon)icon, defaultButton);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Owner twin with the cast icon; it is the widest exception overload, taking every option.
    /// </summary>
    public static DialogResult ShowException(IWin32Window owner, string text, string caption, Exception error, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, error, buttons, (ExtendedMessageBoxIcon)icon, defaultButton);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// With one string before the exception, that string is the caption and no separate text is
    /// passed. Example: ShowException("Save", ex) passes "Save" as text, but ShowException("Save",
    /// ex, MessageBoxButtons.OK, MessageBoxIcon.Error) passes it as the caption.
    /// </summary>
    public static DialogResult ShowException(string caption, Exception error, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, error, buttons, icon);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Owner twin of the caption-first extended-icon overload.
    /// </summary>
    public static DialogResult ShowException(IWin32Window owner, string caption, Exception error, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, error, buttons, icon);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Caption-first form with a standard icon, cast numerically before it reaches the
    /// four-argument caption constructor.
    /// </summary>
    public static DialogResult ShowException(string caption, Exception error, MessageBoxButtons buttons, MessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, error, buttons, (ExtendedMessageBoxIcon)icon);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowException(IWin32Window owner, string caption, Exception error, MessageBoxButtons buttons, MessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, error, buttons, (ExtendedMessageBoxIcon)icon);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Caption-first form that also passes a default button; the string is still treated as the
    /// caption, not the text.
    /// </summary>
    public static DialogResult ShowException(string caption, Exception error, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, error, buttons, icon, defaultButton);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowException(IWin32Window owner, string caption, Exception error, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, error, buttons, icon, defaultButton);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Same as the overload above once the standard icon is cast to ExtendedMessageBoxIcon.
    /// </summary>
    public static DialogResult ShowException(string caption, Exception error, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, error, buttons, (ExtendedMessageBoxIcon)icon, defaultButton);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Last exception overload: caption-first, standard icon cast, default button, shown modal to
    /// the owner.
    /// </summary>
    public static DialogResult ShowException(IWin32Window owner, string caption, Exception error, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, error, buttons, (ExtendedMessageBoxIcon)icon, defaultButton);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }
    #endregion
    #endregion
    #endregion
    #region SqlException
    #region ShowSqlException
    #region SqlException
    /// <summary>
    /// Matches the Exception family overload for overload, but the SqlException parameter type
    /// selects different MsgBoxExDialog constructors. Because SqlException derives from Exception,
    /// passing one to ShowException also compiles, but it then reaches the general-exception
    /// constructor instead.
    /// </summary>
    public static DialogResult ShowSqlException(SqlException sqlError) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(sqlError);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Owner twin; the SqlException is passed whole, so the dialog can read any of its members, not
    /// just a message string.
    /// </summary>
    public static DialogResult ShowSqlException(IWin32Window owner, SqlException sqlError) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(sqlError);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// The lone string is message text. A null literal first argument matches both this overload
    /// and the owner overload, so such a call is ambiguous and needs a cast.
    /// </summary>
    public static DialogResult ShowSqlException(string text, SqlException sqlError) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, sqlError);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowSqlException(IWin32Window owner, string text, SqlException sqlError) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, sqlError);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Order is text, caption, then the SqlException, matching the Exception family so call sites
    /// can switch between the two by changing only the method name.
    /// </summary>
    public static DialogResult ShowSqlException(string text, string caption, SqlException sqlError) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowSqlException(IWin32Window owner, string text, string caption, SqlException sqlError) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Buttons come after the SqlException, as in the general exception overloads.
    /// </summary>
    public static DialogResult ShowSqlException(string text, string caption, SqlException sqlError, MessageBoxButtons buttons) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError, buttons);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowSqlException(IWin32Window owner, string text, string caption, SqlException sqlError, MessageBoxButtons buttons) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError, buttons);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Extended icon passes through without conversion.
    /// </summary>
    public static DialogResult ShowSqlException(string text, string caption, SqlException sqlError, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError, buttons, icon);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowSqlException(IWin32Window owner, string text, string caption, SqlException sqlError, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError, buttons, icon);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Standard icon cast by number: MessageBoxIcon.Information, value 64, becomes the
    /// ExtendedMessageBoxIcon value 64.
    /// </summary>
    public static DialogResult ShowSqlException(string text, string caption, SqlException sqlError, MessageBoxButtons buttons, MessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError, buttons, (ExtendedMessageBoxIcon)icon);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowSqlException(IWin32Window owner, string text, string caption, SqlException sqlError, MessageBoxButtons buttons, MessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError, buttons, (ExtendedMessageBoxIcon)icon);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Every option given explicitly, using the extended icon type.
    /// </summary>
    public static DialogResult ShowSqlException(string text, string caption, SqlException sqlError, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError, buttons, icon, defaultButton);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowSqlException(IWin32Window owner, string text, string caption, SqlException sqlError, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError, buttons, icon, defaultButton);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Same as the overload above once the standard icon is cast; both end in the same constructor.
    /// </summary>
    public static DialogResult ShowSqlException(string text, string caption, SqlException sqlError, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError, buttons, (ExtendedMessageBoxIcon)icon, defaultButton);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowSqlException(IWin32Window owner, string text, string caption, SqlException sqlError, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(text, caption, sqlError, buttons, (ExtendedMessageBoxIcon)icon, defaultButton);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// With one string before the SqlException, that string is the caption and no separate message
    /// text is passed, unlike ShowSqlException(string, SqlException).
    /// </summary>
    public static DialogResult ShowSqlException(string caption, SqlException sqlError, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, sqlError, buttons, icon);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowSqlException(IWin32Window owner, string caption, SqlException sqlError, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, sqlError, buttons, icon);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Caption-first form with a numerically cast standard icon.
    /// </summary>
    public static DialogResult ShowSqlException(string caption, SqlException sqlError, MessageBoxButtons buttons, MessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, sqlError, buttons, (ExtendedMessageBoxIcon)icon);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowSqlException(IWin32Window owner, string caption, SqlException sqlError, MessageBoxButtons buttons, MessageBoxIcon icon) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, sqlError, buttons, (ExtendedMessageBoxIcon)icon);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Caption-first form that also passes a default button, still treating the single string as
    /// the caption.
    /// </summary>
    public static DialogResult ShowSqlException(string caption, SqlException sqlError, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, sqlError, buttons, icon, defaultButton);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    public static DialogResult ShowSqlException(IWin32Window owner, string caption, SqlException sqlError, MessageBoxButtons buttons, ExtendedMessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, sqlError, buttons, icon, defaultButton);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Same as the overload above once the standard icon is cast.
    /// </summary>
    public static DialogResult ShowSqlException(string caption, SqlException sqlError, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, sqlError, buttons, (ExtendedMessageBoxIcon)icon, defaultButton);

      dialog.ShowDialog();
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }

    /// <summary>
    /// Last overload: caption-first with a SqlException, a cast icon and a default button, shown
    /// modal to the owner.
    /// </summary>
    public static DialogResult ShowSqlException(IWin32Window owner, string caption, SqlException sqlError, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) {
      DialogResult result = DialogResult.None;
      MsgBoxExDialog dialog = new MsgBoxExDialog(caption, sqlError, buttons, (ExtendedMessageBoxIcon)icon, defaultButton);

      dialog.ShowDialog(owner);
      result = dialog.DialogResult;
      dialog.Dispose();

      return result;
    }
    #endregion
    #endregion
    #endregion
  }
}
