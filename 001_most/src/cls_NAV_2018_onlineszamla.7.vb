Partial Public Class cls_NAV_2018_onlineszamla

End Class
