'********************************************************************************************************************************
' Formular:			FrmShowRec
' Funktion:			Zeigt die Zeilen eines ged-Datensatzes; FrmPersonSearch.ListRecord füllt lstShow.
'********************************************************************************************************************************

Public Class FrmShowRec

End Class
