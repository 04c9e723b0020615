' Holds the designer-side declarations for a group of menu items, separators and a timer on the
' main form, together with a shortcut to the engine's current race data. Each field is declared
' WithEvents so that event handlers elsewhere in the partial class can bind to it through Handles
' clauses. The Gara property lets form code reach the engine's race object without repeating the
' singleton lookup.
Imports Obterex.Prints
Imports Obterex.Engine
Imports Obterex.My.Resources
Imports Obterex.Engine.Dati

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these fields are WithEvents, Visual Basic wraps each one in a property. Assigning a
    ''' new control instance detaches any Handles-bound handlers from the old item and attaches them
    ''' to the new one automatically.
    ''' </summary>
    Friend WithEvents mnuEsportaIofEventorStartList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaIofEventorResult As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripSeparator entries only group neighbouring menu items visually. They carry no
    ''' command of their own.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuMDStampeOpzioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMDStampeOpzioniUnaCategoriaPerFoglio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMDStampeSegreteriaCalleRoNoleggiateNomi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeClassificheKnockout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreGaraSaltaPreparazioneGriglie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeOrisResultKnockout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaIofEventorKnockout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDOpzioniImpostazioniOris As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeOrisPersonalizzazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpzioniImpostazioniOris As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitaModificaPuntiRadio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaMicrogate As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread. Its handler can therefore update form
    ''' controls directly, without marshalling through Invoke.
    ''' </summary>
    Friend WithEvents TimerCertificati As System.Windows.Forms.Timer
    Friend WithEvents MnuUtilitaScaricaDatiCertificatiMedici As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuImportaIofGrigliaDiPartenza As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEseguiObterexLiveCenter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaLiveCenter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDImportaExcelTuttiIDati As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaIofEventorClassificaStaffetteSoloPrimoTeam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeOrisEntryLists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeOrisStartLists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeOrisResults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuStampeOrisResultRelayOnlyFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeOrisResultRelayOnlyFirstSimple As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEsportaExcelPIazzamentiJWOC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestPrintUnicodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampeOpzioniStampaUnicode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaIOF30GrigliaPerPartenza As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The property does not cache the race object. Each access reads MyEngine.Instance.Gara
    ''' afresh, so if the engine's Gara is replaced, the next access returns the new object.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            ' There is no null check, so whatever the engine holds, including Nothing, passes
            ' straight through to callers.
            Return MyEngine.Instance.Gara
        End Get
    End Property

End Class
