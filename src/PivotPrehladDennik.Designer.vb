Option Strict On
Option Explicit On

Partial Class PivotPrehladDennik
    Inherits ObneDor.Fw.Win.PivotPrehladBase

End Class
