' Handles the print menu item by recalculating the search values, then showing a print preview of
' the print document while the menu form is kept off topmost.
Imports System.Drawing.Printing

Partial Public Class frmAirSearch
    Inherits System.Windows.Forms.Form

    Private Sub mnuPrint_Click(sender As System.Object, e As System.EventArgs) Handles mnuPrint.Click

        Calculate()                                                                                                      'Calculates the shape and probability values on the airplane search

        Try
            ' Takes frmMenu off topmost so it cannot cover the preview dialog.
            frmMenu.TopMost = False
            PrtPreview.Document = PrtDoc                                                                                                            'Displays the print preview
            PrtPreview.ShowDialog()
        Catch ex As Exception
            MsgBox("An error has occured printing the solution", MsgBoxStyle.Critical, "SAR Calculator")
        Finally
            ' Runs in Finally, so frmMenu becomes topmost again even when the preview throws.
            frmMenu.TopMost = True
        End Try

    End Sub
End Class
