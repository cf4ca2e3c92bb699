Option Strict On
Option Explicit On

Partial Class PivotPrehladDennik
    Inherits SunSoft.Fw.Win.PivotPrehladBase

End Class
