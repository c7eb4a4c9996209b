''' <summary>
''' The cashier's administration menu (user types 3, 7 and 8 of the full edition, and the styles
''' that send other types here): the menu of frmAdministrativosLite, whose Load already leaves a
''' user who is not an administrator only the cash desk, shift, expense, account and invoice
''' buttons.
''' </summary>
Public Class frmAdministrativosCajero
    Inherits frmAdministrativosLite
End Class
