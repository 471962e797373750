''' <summary>
''' Egy szöveg idegen nyelvű változatai (ENG, GER, SLK, ROM, ITA). Az adatbázis [ENG]... mezőivel a
''' pt.IdegenNyelvuMezok2Sql és a pt.Dt2IdegenNyelvuMezok cserél adatot.
''' </summary>
Public Class usr_NyelvfuggoSzovegekBekerese

End Class
