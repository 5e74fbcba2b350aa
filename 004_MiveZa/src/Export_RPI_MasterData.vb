' Screen of Home's Corporate > Admissions > Export RPI Master Data item.
Public Class Export_RPI_MasterData
    Inherits System.Windows.Forms.Form
End Class
