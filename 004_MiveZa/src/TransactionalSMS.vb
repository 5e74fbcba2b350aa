' Screen of Home's Corporate > Admissions > SMS > Transactional item.
Public Class TransactionalSMS
    Inherits System.Windows.Forms.Form
End Class
