''' <summary>The JAN book report of the grid rows in gdtbMain_Total.</summary>
Public Class mFrmRptPrint
    Inherits Form
End Class
