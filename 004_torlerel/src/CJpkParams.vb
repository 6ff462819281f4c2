' Holds one integer setting, CelZlozenia, which defaults to the first of two constants.
Option Strict On

Public Class CJpkParams

   Public Const V_JPK_CELZLOZENIA_ZLOZENIE As Integer = 1
   Public Const V_JPK_CELZLOZENIA_KOREKTA As Integer = 2

   Public CelZlozenia As Integer = V_JPK_CELZLOZENIA_ZLOZENIE

End Class
