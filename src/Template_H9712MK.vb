Imports GrapeCity.Win.MultiRow
Partial Public Class Template_H9712MK
    Inherits GrapeCity.Win.MultiRow.Template

End Class
