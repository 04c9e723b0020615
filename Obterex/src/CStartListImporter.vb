' Declares five enumerations: three number their members explicitly from 1, while TipoOrdine and
' TipoEtichettaDymo take implicit values starting at 0.
Imports Obterex.Engine
Imports Evnovo.Vb
Imports System.Windows.Forms
Imports Ionic.Zip
Imports Evnovo.Vb.ImportExport

''' <summary>
''' Implicit numbering makes Pettorale 0 and Tempo 3.
''' </summary>
Public Enum TipoOrdine
Pettorale
Nome
Callero
Tempo
End Enum


Public Enum FontStampaPettorale
Numero = 1
Nome = 2
Tempo = 3
Intestazione = 4
End Enum

Public Enum TipoEtichetta
Piccola = 1
Grande = 2
Cartellino = 3

End Enum

Public Enum TipoEtichettaDymo
Piccola
Grande
End Enum


Public Enum TipoModalitaEtichetta
Tutte = 1
Societa = 2
Pettorali = 3
Categoria = 4
End Enum
