''' <summary>
''' Kódkészletek a beállításokhoz: modulazonosítók (VanIlyenModul, mint a pt.nModul_* és a menük
''' modulszámai) és bizonylattípusok (pt_x_bizonylattipus_id, mint a pt.Biztip).
''' </summary>
Public NotInheritable Class KodTarak

    Public Enum Program_Modul As Integer
        Bejövő_számlák = nModul_BejovoSzamlakKezelese
        Raktar = nModul_Keszlet
        Pénztárgép = 45
        Szerviz = 53
        Szerviz_munkalapok = 53
        Koltseg_targykerekkel_tetel = 55     ' a gyártás modul beállításai
        Sms_kuldes = nModul_SmsKuldo
        Szkennelés__ZaltaVan = 70            ' e-számla
        EDI_szolgaltatas = nModul_EDI_kereskedelmi
        XML_export_bizonylaton_ként = nModul_EDI_kereskedelmi
        Webaruhaz__ShopRenter = nModul_Webaruhaz
    End Enum

    Public Enum Bizonylattipus As Integer
        Rendeles = Biztip.BejovoRendeles
    End Enum

End Class
