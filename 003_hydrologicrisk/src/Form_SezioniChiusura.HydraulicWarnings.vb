' Opens one of two modal dialogs, chosen by the flow method stored in Bacino(1), then reruns the
' form's activation routine; also declares an enumeration of states.
Imports C1.Win.FlexGrid.Classic
Imports System.Drawing.Drawing2D
Imports C1.C1Excel
Imports System.Windows.Forms.DataVisualization.Charting

Partial Friend Class Form_SezioniChiusura
    Inherits System.Windows.Forms.Form

    Private Sub B_WarningVerificheIdrauliche_Click(sender As Object, e As EventArgs) Handles B_WarningVerificheIdrauliche.Click
        ' A method value of 0 opens Form_PortataRazionale; any other value opens Form_NewTCEV.
        If (Bacino(1).DatiGen.MetodoPortataPiena = 0) Then
            Form_PortataRazionale.ShowDialog()
        Else
            Form_NewTCEV.ShowDialog()
        End If

        ' ShowDialog is modal, so this runs only after the chosen dialog has closed.
        FRM_SEZCHIUSURA_Activated()
    End Sub

    Public Enum StatoPulsantiL
        SELEZIONA
        INSERISCI
        modifica
        CANCELLA
        SPOSTADISEGNO
        ZOOMFINESTRA
        Distanza
        CATTURAINDICI
        TRANSLATION
    End Enum

End Class
