' Builds the schema of a new, empty database by running CREATE TABLE statements one after another
' through Sql2Execute and seeding most tables with starter rows through SqlInsert. Every row is
' assembled in one shared SqlMezoEsErtek array of column-name and value pairs, which is cleared
' between most rows and then passed to SqlInsert with the target table name. The order of steps
' matters: a table must exist before its seed rows are inserted, tables named in a REFERENCES
' clause must come before the tables that point at them, and later steps depend on ids handed out
' earlier. After all base tables exist, AdatbazisModositasok and NezetekLetrehozasaFrissitese run,
' and any runtime error along the way jumps to one error handler that reports a single message.
Imports most.SharedClass
Imports ICSharpCode.SharpZipLib.Zip
Imports Microsoft.SqlServer.Server
Imports Microsoft.Win32

Imports Microsoft.Win32.SafeHandles
Imports MySql.Data.MySqlClient
Imports OnlineSzamla_30
Imports System.CodeDom
Imports System.Data.OleDb
Imports System.Diagnostics.Eventing
Imports System.Drawing.Printing
Imports System.Linq.Expressions
Imports System.Net.Mail
Imports System.Runtime.Remoting
Imports System.Security.Cryptography
Imports System.Web.UI
Imports System.Windows.Forms

Partial Public Class cls_sql

    ''' <summary>
    ''' Creates every base table and its starter rows in a fixed order, then calls the follow-up
    ''' schema and view steps. Each statement runs on its own, so a failure part way through leaves
    ''' the tables created before it in place; this method does not undo them.
    ''' </summary>
    Public Sub UresAdatbazisLetrehozasa()
        ' Any runtime error in any statement below skips the rest of the method and goes straight
        ' to the hiba label. The tables and rows from earlier steps stay as they are.
        On Error GoTo hiba
        Dim SQL As String
        ' Declaring the array with an upper bound of 100 gives indices 0 to 100, which is 101
        ' slots. The largest row here uses indices 0 to 10. The same array is reused for every
        ' insert, so any slot that is not reset or overwritten keeps its earlier name and value.
        Dim sqlertekek(100) As SqlMezoEsErtek

        ' Holds key and value pairs for each user, keyed by pt_t_felhasznalo_id. It is created
        ' empty. SERIAL PRIMARY KEY gives each new row the next number from the table's own
        ' sequence.
        SQL = "CREATE TABLE pt_x_reg ([pt_t_felhasznalo_id] INTEGER,[Kulcs] VARCHAR(255),[Érték] VARCHAR(255),[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        SQL = "CREATE TABLE pt_x_modulok ([pt_most_modulok_ID] INTEGER,[Modul neve] VARCHAR(255) Not NULL,[Modul leírása] TEXT,[Vásárlás dátuma] DATE,[Licensz lejár] DATE,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        ' Each row stores one text in six language columns, and all six are NOT NULL, so an insert
        ' must supply every one of them.
        SQL = "CREATE TABLE pt_x_szotar ([HUN] varchar(255) Not NULL,[ENG] varchar(255) Not NULL,[GER] varchar(255) Not NULL,[ITA] varchar(255) Not NULL,[SLK] varchar(255) Not NULL,[ROM] varchar(255) Not NULL,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        ' The group table is created and seeded before the user table because the first user row
        ' needs the id of the group row inserted here.
        SQL = "CREATE TABLE pt_t_felhasznalocsoportok ([Felhasználó csoport elnevezése] varchar(30) Not NULL,[Aktív] BOOLEAN DEFAULT true Not NULL,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        ' row is not assigned anywhere in this method except through the SqlInsert call below. The
        ' value it holds afterwards becomes the group id of the first user.
        Dim row As Integer
        ' Clears the shared array so that no leftover name or value from an earlier row is sent
        ' with this insert.
        SqlMezoEsErtek_reset(sqlertekek)
        sqlertekek(0).SqlMezoNeve = "Felhasználó csoport elnevezése"
        sqlertekek(0).SqlMezoErteke = "Rendszergazdák"
        sqlertekek(1).SqlMezoNeve = "Aktív"
        sqlertekek(1).SqlMezoErteke = True
        ' row is passed as the fourth argument; its value afterwards is written into
        ' pt_t_felhasznalocsoportok_id of the user row that follows.
        SqlInsert("pt_t_felhasznalocsoportok", sqlertekek, False, row)

        ' pt_t_felhasznalocsoportok_id links each user to a row of the group table, but there is
        ' no REFERENCES clause, so the database does not check that link.
        SQL = "CREATE TABLE pt_t_felhasznalo ([Név] VARCHAR(255),[Bejelentkező név] VARCHAR(255),[Jelszó] VARCHAR(255),[Aktív] BOOLEAN DEFAULT true ,[pt_t_felhasznalocsoportok_id] INTEGER,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Név"
        sqlertekek(0).SqlMezoErteke = "Rendszergazda"
        sqlertekek(1).SqlMezoNeve = "Bejelentkező név"
        sqlertekek(1).SqlMezoErteke = "Rendszergazda"
        sqlertekek(2).SqlMezoNeve = "Jelszó"
        ' The password column stores whatever EncryptData returns for the given text, not the
        ' literal itself.
        sqlertekek(2).SqlMezoErteke = EncryptData("1234")
        sqlertekek(3).SqlMezoNeve = "Aktív"
        sqlertekek(3).SqlMezoErteke = True
        sqlertekek(4).SqlMezoNeve = "pt_t_felhasznalocsoportok_id"
        ' Uses the group id returned through row above, so this user is placed in the group
        ' inserted just before it.
        sqlertekek(4).SqlMezoErteke = row
        SqlInsert("pt_t_felhasznalo", sqlertekek, False)

        ' Each row pairs a group id with a pt_x_menurendszer id and holds four permission flags.
        ' All four default to FALSE, so a missing row or a missing column value means no access is
        ' granted for that flag. The table is left empty here.
        SQL = "CREATE TABLE pt_t_felhasznalocsoportok_engedelyek ([pt_t_felhasznalocsoportok_id] INTEGER,[pt_x_menurendszer_id] INTEGER,[Megtekintés] BOOLEAN DEFAULT FALSE,[Felvitel] BOOLEAN DEFAULT FALSE,[Módosítás] BOOLEAN DEFAULT FALSE,[Törlés] BOOLEAN DEFAULT FALSE,[id] SERIAL PRIMARY KEY)"
        Sql2Execute(SQL)

        ' DECIMAL(8,2) keeps two decimal places and at most six digits before the point, so
        ' 999999.99 is the largest rate it can store. Pénznem is limited to three characters, for
        ' codes such as HUF or EUR.
        SQL = "CREATE TABLE pt_arfolyam ([Dátum] DATE,[Pénznem] VARCHAR(3),[Árfolyam] DECIMAL(8,2),[id] SERIAL PRIMARY KEY)"
        Sql2Execute(SQL)

        ' File content is stored inline as BYTEA next to its name and byte size. Keeping the size
        ' column in step with the content is up to the code that writes rows.
        SQL = "CREATE TABLE pt_fajltarolo ([Fájl neve] VARCHAR(255),[Fájl mérete (bájt)] INTEGER,[Fájl tartalma] BYTEA,[Megnevezés] VARCHAR(255),[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        ' Header of a document. tmp defaults to TRUE and Érvénytelen to FALSE, so a new header
        ' starts as temporary and valid. Amounts use DECIMAL(15,2). Árfolyam defaults to 1, so an
        ' amount times that rate equals the amount itself when no rate is given. The HUF total
        ' columns are stored separately from the document-currency totals.
        SQL = "CREATE TABLE pt_m_bizonylat_fej ([id] SERIAL PRIMARY KEY,[tmp] BOOLEAN DEFAULT TRUE,[pt_x_bizonylattipus_id] INTEGER,[Kelt] DATE,[pt_t_ugyfel_id] INTEGER,[Ügyfél neve] VARCHAR(255),[Ügyfél címe] TEXT,[Pénznem] VARCHAR(3),[Bizonylat nettó érték] DECIMAL(15,2), [Bizonylat ÁFA érték] DECIMAL(15,2), [Bizonylat bruttó érték] DECIMAL(15,2), [Bizonylat nettó érték HUF] DECIMAL(15,2), [Bizonylat bruttó érték HUF] DECIMAL(15,2), [IBAN] VARCHAR(50),[SWIFT] VARCHAR(50),[Bankszámlaszám] VARCHAR(50),[Bank neve, címe] VARCHAR(50),[Tizedesek használata] BOOLEAN,[Árfolyam] DECIMAL(10,2) DEFAULT 1,[Teljesítés dátuma] DATE,[Fizetési határidő] DATE,[Fizetési mód] VARCHAR(30),[pt_t_fizetesimod_id] INTEGER,[Nyelv1] VARCHAR(3),[Nyelv2] VARCHAR(3),[pt_t_bizonylat_tombok_id] INTEGER,[Sorszám] INTEGER,[pt_t_felhasznalo_id] INTEGER,[Bizonylat tárgya] TEXT,[Bizonylatzáró szöveg] TEXT,[Bizonylat sorszám] VARCHAR(20),[Fizetési mód elsődleges] VARCHAR(30),[Fizetési mód másodlagos] VARCHAR(30),[pt_x_sargacsekknyomtatasimodok_id] INTEGER DEFAULT 0,[pt_t_cegadatok_id] INTEGER,[Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg] TEXT,[Ügyfél adószám] VARCHAR(30),[Ügyfél adószám közösségi] VARCHAR(30),[Kapcsolattartó neve] VARCHAR(255),[Ügyfélkód] VARCHAR(30),[Aláírásra és bélyegzésre legyen hely] BOOLEAN,[Érvénytelen] BOOLEAN DEFAULT FALSE,[Érvénytelenítés dátuma] DATE,[Érvénytelenítette pt_t_felhasznalo_id] INTEGER DEFAULT 0,[Érvénytelenített számla pt_m_bizonylat_fej_id] INTEGER DEFAULT 0,[Árajánlat érvényes eddig] DATE DEFAULT NULL )"
        Sql2Execute(SQL)

        ' This table must be created after pt_m_bizonylat_fej because its REFERENCES clause names
        ' that table. ON DELETE CASCADE removes the payment rows whenever their header row is
        ' deleted.
        SQL = "CREATE TABLE pt_m_bizonylat_kifizetett_osszegek ([pt_m_bizonylat_fej_id] INTEGER REFERENCES pt_m_bizonylat_fej ON DELETE CASCADE,[Kifizetett összeg] DECIMAL(15,2),[Kifizetetés dátuma] DATE, [id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        ' Document lines also cascade on deletion of their header. Unit prices keep four decimals
        ' (DECIMAL(15,4)) while line totals keep two, so a net unit price of 10.1234 times a
        ' quantity of 3 gives 30.3702, which only fits this column rounded to 30.37. Sorrend holds
        ' the display position of the line within its document.
        SQL = "CREATE TABLE pt_m_bizonylat_tetel ([pt_m_bizonylat_fej_id] INTEGER REFERENCES pt_m_bizonylat_fej ON DELETE CASCADE,[pt_t_tetel_id] INTEGER,[Forrás pt_m_bizonylat_tetel_id] INTEGER DEFAULT 0,[Tétel megnevezés] VARCHAR(255),[Tétel megnevezés elsődleges] VARCHAR(255),[Tétel megnevezés másodlagos] VARCHAR(255),[Mértékegység] VARCHAR(10),[Mértékegység elsődleges] VARCHAR(10),[Mértékegység másodlagos] VARCHAR(10),[Mennyiség] DECIMAL(10,2),[Kedvezmény százalék] DECIMAL(10,2) DEFAULT 0,[Tétel nettó egységár] DECIMAL(15,4),[Tétel bruttó egységár] DECIMAL(15,4),[Tétel nettó érték] DECIMAL(15,2),[Tétel ÁFA érték] DECIMAL(15,2),[Tétel bruttó érték] DECIMAL(15,2),[Megjegyzés] TEXT,[Tétel nettó érték HUF] DECIMAL(15,2),[Tétel bruttó érték HUF] DECIMAL(15,2),[ÁFA kulcs] INTEGER,[ÁFA neve] VARCHAR(10),[ÁFA neve elsődleges] VARCHAR(10),[ÁFA neve másodlagos] VARCHAR(10),[Sorrend] INTEGER,[id] SERIAL PRIMARY KEY,[pt_t_mennyisegiegyseg_id] INTEGER,[pt_t_afakulcs_id] INTEGER,[VTSZ-SZJ] VARCHAR(20) )"
        Sql2Execute(SQL)

        ' Bizonylat sorszáma is the only NOT NULL column here, so every cash receipt header must
        ' be given a number string when inserted.
        SQL = "CREATE TABLE pt_penztarbizonylat_fejlec ([Kelt] DATE,[Irány] INTEGER,[pt_t_hazipenztar_alapadatok_id] INTEGER,[pt_t_felhasznalo_id] INTEGER,[Be/Ki fizető neve] VARCHAR(100),[Sorszám] INTEGER,[Bizonylat sorszáma] VARCHAR(20) Not NULL, [id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        SQL = "CREATE TABLE pt_penztarbizonylat_tetel ([pt_penztarbizonylat_fejlec_id] INTEGER,[Készpénzforgalmi jogcím] VARCHAR(30),[Könyvelési számlaszám] VARCHAR(30),[Szöveg] VARCHAR(100),[Összeg] DECIMAL(10,2),[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        ' Only ÁFA kulcs is numeric. ÁFA neve is the label that tells apart several rows sharing
        ' the same rate, and the ENG through ITA columns hold translations of that label.
        SQL = "CREATE TABLE pt_t_afakulcs ([ÁFA kulcs] INTEGER,[ÁFA neve] VARCHAR(10),[Megjegyzés] VARCHAR(50),[Aktív] BOOLEAN DEFAULT true ,[Alapértelmezett] BOOLEAN DEFAULT false,[ENG] VARCHAR(10),[GER] VARCHAR(10),[SLK] VARCHAR(10),[ROM] VARCHAR(10),[ITA] VARCHAR(10),[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)
        SqlMezoEsErtek_reset(sqlertekek)

        ' Three rows share the rate 0 and differ only in name and note. That is why these rows
        ' have to be found by name, not by rate.
        sqlertekek(0).SqlMezoNeve = "ÁFA kulcs"
        sqlertekek(0).SqlMezoErteke = "0"
        sqlertekek(1).SqlMezoNeve = "ÁFA neve"
        sqlertekek(1).SqlMezoErteke = "AM"
        sqlertekek(2).SqlMezoNeve = "Aktív"
        sqlertekek(2).SqlMezoErteke = "TRUE"
        sqlertekek(3).SqlMezoNeve = "Alapértelmezett"
        sqlertekek(3).SqlMezoErteke = "FALSE"
        sqlertekek(4).SqlMezoNeve = "Megjegyzés"
        sqlertekek(4).SqlMezoErteke = "Alanyi adómentes"
        SqlInsert("pt_t_afakulcs", sqlertekek, False)


        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "ÁFA kulcs"
        sqlertekek(0).SqlMezoErteke = "0"
        sqlertekek(1).SqlMezoNeve = "ÁFA neve"
        sqlertekek(1).SqlMezoErteke = "FAD"
        sqlertekek(2).SqlMezoNeve = "Aktív"
        sqlertekek(2).SqlMezoErteke = "TRUE"
        sqlertekek(3).SqlMezoNeve = "Alapértelmezett"
        sqlertekek(3).SqlMezoErteke = "FALSE"
        sqlertekek(4).SqlMezoNeve = "Megjegyzés"
        sqlertekek(4).SqlMezoErteke = "Fordított ÁFA"
        SqlInsert("pt_t_afakulcs", sqlertekek, False)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "ÁFA kulcs"
        sqlertekek(0).SqlMezoErteke = "0"
        sqlertekek(1).SqlMezoNeve = "ÁFA neve"
        sqlertekek(1).SqlMezoErteke = "TAM"
        sqlertekek(2).SqlMezoNeve = "Aktív"
        sqlertekek(2).SqlMezoErteke = "TRUE"
        sqlertekek(3).SqlMezoNeve = "Alapértelmezett"
        sqlertekek(3).SqlMezoErteke = "FALSE"
        sqlertekek(4).SqlMezoNeve = "Megjegyzés"
        sqlertekek(4).SqlMezoErteke = "Tárgyi adómentes"
        SqlInsert("pt_t_afakulcs", sqlertekek, False)

        ' The array is not reset before this row, but slots 0 to 4 are all overwritten with the
        ' same column names, so nothing is left over from the previous row.
        sqlertekek(0).SqlMezoNeve = "ÁFA kulcs"
        sqlertekek(0).SqlMezoErteke = "5"
        sqlertekek(1).SqlMezoNeve = "ÁFA neve"
        sqlertekek(1).SqlMezoErteke = "5%"
        sqlertekek(2).SqlMezoNeve = "Aktív"
        sqlertekek(2).SqlMezoErteke = "TRUE"
        sqlertekek(3).SqlMezoNeve = "Alapértelmezett"
        sqlertekek(3).SqlMezoErteke = "FALSE"
        sqlertekek(4).SqlMezoNeve = "Megjegyzés"
        sqlertekek(4).SqlMezoErteke = ""
        SqlInsert("pt_t_afakulcs", sqlertekek, False)

        sqlertekek(0).SqlMezoNeve = "ÁFA kulcs"
        sqlertekek(0).SqlMezoErteke = "18"
        sqlertekek(1).SqlMezoNeve = "ÁFA neve"
        sqlertekek(1).SqlMezoErteke = "18%"
        sqlertekek(2).SqlMezoNeve = "Aktív"
        sqlertekek(2).SqlMezoErteke = "TRUE"
        sqlertekek(3).SqlMezoNeve = "Alapértelmezett"
        sqlertekek(3).SqlMezoErteke = "FALSE"
        sqlertekek(4).SqlMezoNeve = "Megjegyzés"
        sqlertekek(4).SqlMezoErteke = ""
        SqlInsert("pt_t_afakulcs", sqlertekek, False)
        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "ÁFA kulcs"
        sqlertekek(0).SqlMezoErteke = "27"
        sqlertekek(1).SqlMezoNeve = "ÁFA neve"
        sqlertekek(1).SqlMezoErteke = "27%"
        sqlertekek(2).SqlMezoNeve = "Aktív"
        sqlertekek(2).SqlMezoErteke = "TRUE"
        ' Of the six rows seeded here, this 27 row is the only one with Alapértelmezett set to
        ' TRUE, so it is the single default rate in a new database.
        sqlertekek(3).SqlMezoNeve = "Alapértelmezett"
        sqlertekek(3).SqlMezoErteke = "TRUE"
        sqlertekek(4).SqlMezoNeve = "Megjegyzés"
        sqlertekek(4).SqlMezoErteke = ""
        SqlInsert("pt_t_afakulcs", sqlertekek, False)


        ' Settings for each numbering block of documents. These include the prefix placed before
        ' the number, the number of copies, and the printer and tray for the first and later
        ' copies. eid is filled in below from id, after the seed rows exist.
        SQL = "CREATE TABLE pt_t_bizonylat_tombok ([pt_x_bizonylattipus_id] INTEGER,[Tömb elnevezése] VARCHAR(50),[Pénznem] VARCHAR(3),[Első bizonylat sorszáma] INTEGER DEFAULT 1,[Évszám megjelenítése a bizonylat sorszáma előtt] BOOLEAN DEFAULT false,[Bizonylat sorszáma minden évben egyesről induljon] BOOLEAN DEFAULT false,[Sorszám előtti egyéb karakterek] VARCHAR(10),[Sorszám nyomtatása vonalkódban] BOOLEAN DEFAULT FALSE,[Aktív] BOOLEAN DEFAULT true ,[Nyomtatandó példányok száma] INTEGER DEFAULT 2,[Első példányt emailben küldje az ügyfélnek] BOOLEAN DEFAULT false,[Első példányt nyomtatása ezen a nyomtatón] VARCHAR(255),[Első példány tálcája] VARCHAR(255),[További példányok nyomtatása ezen a nyomtatón] VARCHAR(255),[További példányok tálcája] VARCHAR(255),[Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg] TEXT DEFAULT '',[Aláírásra és bélyegzésre legyen hely] BOOLEAN DEFAULT true,[VTSZ-SZJ-TESZOR besorolási szám feltüntetése a bizonylaton] BOOLEAN DEFAULT true,[Cikkszám feltüntetése a bizonylaton] BOOLEAN DEFAULT false,[Példányok megkülönböztetése] BOOLEAN DEFAULT FALSE,[Módosítva] BOOLEAN DEFAULT FALSE,[Nyomtatásban az ár 0 legyen] BOOLEAN DEFAULT FALSE,[eid] INTEGER,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        Dim nyomtato As String = ""
        Dim nyomtatotalca As String = ""
        ' GetDefaultPrinter fills nyomtato and nyomtatotalca through its arguments. Both start as
        ' empty strings, so an unfilled name stays empty.
        Dim ctrl As New cls_printing("A4", False)
        ctrl.GetDefaultPrinter(nyomtato, nyomtatotalca)
        ' The document block rows are seeded only when a default printer name was found. With no
        ' printer, pt_t_bizonylat_tombok stays empty and the eid update below changes nothing.
        If nyomtato <> "" Then

            SqlMezoEsErtek_reset(sqlertekek)

            ' The type ids 1 to 4 used in these rows match the explicit ids given to
            ' pt_x_bizonylattipus rows further down. That table has no REFERENCES link from here,
            ' so it can be filled after these rows.
            sqlertekek(0).SqlMezoNeve = "pt_x_bizonylattipus_id"
            sqlertekek(0).SqlMezoErteke = 1
            sqlertekek(1).SqlMezoNeve = "Tömb elnevezése"
            sqlertekek(1).SqlMezoErteke = "Díjbekérők"
            sqlertekek(2).SqlMezoNeve = "Pénznem"
            sqlertekek(2).SqlMezoErteke = "HUF"
            sqlertekek(3).SqlMezoNeve = "Sorszám előtti egyéb karakterek"
            sqlertekek(3).SqlMezoErteke = "D"
            sqlertekek(4).SqlMezoNeve = "Nyomtatandó példányok száma"
            sqlertekek(4).SqlMezoErteke = "2"
            sqlertekek(5).SqlMezoNeve = "Első példányt nyomtatása ezen a nyomtatón"
            sqlertekek(5).SqlMezoErteke = nyomtato
            sqlertekek(6).SqlMezoNeve = "Első példány tálcája"
            sqlertekek(6).SqlMezoErteke = nyomtatotalca
            sqlertekek(7).SqlMezoNeve = "További példányok nyomtatása ezen a nyomtatón"
            sqlertekek(7).SqlMezoErteke = nyomtato
            sqlertekek(8).SqlMezoNeve = "További példányok tálcája"
            sqlertekek(8).SqlMezoErteke = nyomtatotalca
            SqlInsert("pt_t_bizonylat_tombok", sqlertekek, False)

            SqlMezoEsErtek_reset(sqlertekek)

            sqlertekek(0).SqlMezoNeve = "pt_x_bizonylattipus_id"
            sqlertekek(0).SqlMezoErteke = 2
            sqlertekek(1).SqlMezoNeve = "Tömb elnevezése"
            sqlertekek(1).SqlMezoErteke = "Szállítólevelek"
            sqlertekek(2).SqlMezoNeve = "Pénznem"
            sqlertekek(2).SqlMezoErteke = "HUF"
            sqlertekek(3).SqlMezoNeve = "Sorszám előtti egyéb karakterek"
            sqlertekek(3).SqlMezoErteke = "L"
            sqlertekek(4).SqlMezoNeve = "Nyomtatandó példányok száma"
            sqlertekek(4).SqlMezoErteke = "2"
            sqlertekek(5).SqlMezoNeve = "Első példányt nyomtatása ezen a nyomtatón"
            sqlertekek(5).SqlMezoErteke = nyomtato
            sqlertekek(6).SqlMezoNeve = "Első példány tálcája"
            sqlertekek(6).SqlMezoErteke = nyomtatotalca
            sqlertekek(7).SqlMezoNeve = "További példányok nyomtatása ezen a nyomtatón"
            sqlertekek(7).SqlMezoErteke = nyomtato
            sqlertekek(8).SqlMezoNeve = "További példányok tálcája"
            sqlertekek(8).SqlMezoErteke = nyomtatotalca
            SqlInsert("pt_t_bizonylat_tombok", sqlertekek, False)

            SqlMezoEsErtek_reset(sqlertekek)

            sqlertekek(0).SqlMezoNeve = "pt_x_bizonylattipus_id"
            sqlertekek(0).SqlMezoErteke = 3
            sqlertekek(1).SqlMezoNeve = "Tömb elnevezése"
            sqlertekek(1).SqlMezoErteke = "HUF számlák"
            sqlertekek(2).SqlMezoNeve = "Pénznem"
            sqlertekek(2).SqlMezoErteke = "HUF"
            sqlertekek(3).SqlMezoNeve = "Sorszám előtti egyéb karakterek"
            sqlertekek(3).SqlMezoErteke = "SZH"
            sqlertekek(4).SqlMezoNeve = "Nyomtatandó példányok száma"
            sqlertekek(4).SqlMezoErteke = "2"
            sqlertekek(5).SqlMezoNeve = "Első példányt nyomtatása ezen a nyomtatón"
            sqlertekek(5).SqlMezoErteke = nyomtato
            sqlertekek(6).SqlMezoNeve = "Első példány tálcája"
            sqlertekek(6).SqlMezoErteke = nyomtatotalca
            sqlertekek(7).SqlMezoNeve = "További példányok nyomtatása ezen a nyomtatón"
            sqlertekek(7).SqlMezoErteke = nyomtato
            sqlertekek(8).SqlMezoNeve = "További példányok tálcája"
            sqlertekek(8).SqlMezoErteke = nyomtatotalca
            SqlInsert("pt_t_bizonylat_tombok", sqlertekek, False)

            SqlMezoEsErtek_reset(sqlertekek)

            ' This is the second block with type 3. It differs from the HUF block by currency and
            ' prefix, so type 3 has two seeded blocks: one with prefix SZH for HUF and one with
            ' SZE for EUR.
            sqlertekek(0).SqlMezoNeve = "pt_x_bizonylattipus_id"
            sqlertekek(0).SqlMezoErteke = 3
            sqlertekek(1).SqlMezoNeve = "Tömb elnevezése"
            sqlertekek(1).SqlMezoErteke = "EUR számlák"
            sqlertekek(2).SqlMezoNeve = "Pénznem"
            sqlertekek(2).SqlMezoErteke = "EUR"
            sqlertekek(3).SqlMezoNeve = "Sorszám előtti egyéb karakterek"
            sqlertekek(3).SqlMezoErteke = "SZE"
            sqlertekek(4).SqlMezoNeve = "Nyomtatandó példányok száma"
            sqlertekek(4).SqlMezoErteke = "2"
            sqlertekek(5).SqlMezoNeve = "Első példányt nyomtatása ezen a nyomtatón"
            sqlertekek(5).SqlMezoErteke = nyomtato
            sqlertekek(6).SqlMezoNeve = "Első példány tálcája"
            sqlertekek(6).SqlMezoErteke = nyomtatotalca
            sqlertekek(7).SqlMezoNeve = "További példányok nyomtatása ezen a nyomtatón"
            sqlertekek(7).SqlMezoErteke = nyomtato
            sqlertekek(8).SqlMezoNeve = "További példányok tálcája"
            sqlertekek(8).SqlMezoErteke = nyomtatotalca
            SqlInsert("pt_t_bizonylat_tombok", sqlertekek, False)

            SqlMezoEsErtek_reset(sqlertekek)

            sqlertekek(0).SqlMezoNeve = "pt_x_bizonylattipus_id"
            sqlertekek(0).SqlMezoErteke = 4
            sqlertekek(1).SqlMezoNeve = "Tömb elnevezése"
            sqlertekek(1).SqlMezoErteke = "Árajánlatok"
            sqlertekek(2).SqlMezoNeve = "Pénznem"
            sqlertekek(2).SqlMezoErteke = "HUF"
            sqlertekek(3).SqlMezoNeve = "Sorszám előtti egyéb karakterek"
            sqlertekek(3).SqlMezoErteke = "Á"
            sqlertekek(4).SqlMezoNeve = "Nyomtatandó példányok száma"
            sqlertekek(4).SqlMezoErteke = "2"
            sqlertekek(5).SqlMezoNeve = "Első példányt nyomtatása ezen a nyomtatón"
            sqlertekek(5).SqlMezoErteke = nyomtato
            sqlertekek(6).SqlMezoNeve = "Első példány tálcája"
            sqlertekek(6).SqlMezoErteke = nyomtatotalca
            sqlertekek(7).SqlMezoNeve = "További példányok nyomtatása ezen a nyomtatón"
            sqlertekek(7).SqlMezoErteke = nyomtato
            sqlertekek(8).SqlMezoNeve = "További példányok tálcája"
            sqlertekek(8).SqlMezoErteke = nyomtatotalca
            SqlInsert("pt_t_bizonylat_tombok", sqlertekek, False)

        End If

        ' Copies each row's SERIAL id into eid for every row in the table; the WHERE 1=1 condition
        ' matches all rows. For example, the third seeded block with id 3 ends up with eid 3.
        SQL = "UPDATE pt_t_bizonylat_tombok SET eid=id WHERE 1=1"
        Sql2Execute(SQL)

        SQL = "CREATE TABLE pt_t_bizonylatkiseroszovegek ([Bizonylatkísérő szöveg megnevezése] VARCHAR(50),[pt_x_bizonylattipus_id] INTEGER,[Szöveg] TEXT,[Alapértelmezett] BOOLEAN DEFAULT false,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        SQL = "CREATE TABLE pt_t_bizonylatzaroszovegek ([Alapértelmezett] BOOLEAN DEFAULT false,[pt_x_bizonylattipus_id] INTEGER,[Bizonylatzáró szöveg megnevezése] VARCHAR(50),[Szöveg] TEXT,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        ' The RichTextBox is used only to turn plain text into RTF. Assigning Text replaces the
        ' whole content, and reading the Rtf property gives the formatted form of just that text,
        ' so one control serves all four closing texts.
        Dim rtf As New System.Windows.Forms.RichTextBox
        rtf.Text = "Kérjük a díjbekérőn feltüntetett összeget bankszámlánka határidőn belül átutalni, a közleménybe ne felejtse el beírni a díjbekérő sorszámát. Amint utalása megérkezik kiállítjuk a számlát és teljesítjük rendelélsét."

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "pt_x_bizonylattipus_id"
        sqlertekek(0).SqlMezoErteke = 1
        sqlertekek(1).SqlMezoNeve = "Bizonylatzáró szöveg megnevezése"
        sqlertekek(1).SqlMezoErteke = "Díjbekérő zárószövege"
        sqlertekek(2).SqlMezoNeve = "Szöveg"
        ' Rtf2Sql converts the RTF produced by the control into the value stored in the TEXT
        ' column. The same conversion is applied to each of the four closing texts.
        sqlertekek(2).SqlMezoErteke = Rtf2Sql(rtf.Rtf)
        SqlInsert("pt_t_bizonylatzaroszovegek", sqlertekek, False)

        rtf.Text = "Aláírásunkkal igazoljuk, hogy szállítólevélen feltüntetett tételek átadása megtörtént."
        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "pt_x_bizonylattipus_id"
        sqlertekek(0).SqlMezoErteke = 2
        sqlertekek(1).SqlMezoNeve = "Bizonylatzáró szöveg megnevezése"
        sqlertekek(1).SqlMezoErteke = "Szállítólevél zárószövege"
        sqlertekek(2).SqlMezoNeve = "Szöveg"
        sqlertekek(2).SqlMezoErteke = Rtf2Sql(rtf.Rtf)
        SqlInsert("pt_t_bizonylatzaroszovegek", sqlertekek, False)

        rtf.Text = "Köszönjük vásárlását!"
        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "pt_x_bizonylattipus_id"
        sqlertekek(0).SqlMezoErteke = 3
        sqlertekek(1).SqlMezoNeve = "Bizonylatzáró szöveg megnevezése"
        sqlertekek(1).SqlMezoErteke = "Számla zárószövege"
        sqlertekek(2).SqlMezoNeve = "Szöveg"
        sqlertekek(2).SqlMezoErteke = Rtf2Sql(rtf.Rtf)
        SqlInsert("pt_t_bizonylatzaroszovegek", sqlertekek, False)

        rtf.Text = "Ajánlatunk 15 napig érvényes. Rendelését feladhatja emailben vagy faxon."
        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "pt_x_bizonylattipus_id"
        sqlertekek(0).SqlMezoErteke = 4
        sqlertekek(1).SqlMezoNeve = "Bizonylatzáró szöveg megnevezése"
        sqlertekek(1).SqlMezoErteke = "Árajánlat zárószövege"
        sqlertekek(2).SqlMezoNeve = "Szöveg"
        sqlertekek(2).SqlMezoErteke = Rtf2Sql(rtf.Rtf)
        SqlInsert("pt_t_bizonylatzaroszovegek", sqlertekek, False)

        ' Company data includes an inline BYTEA file with its name and size. Fájl mérete defaults
        ' to 0, so a row without a file reports size zero.
        SQL = "CREATE TABLE pt_t_cegadatok ([Név] VARCHAR(255),[Adószám] VARCHAR(30),[Adószám közösségi] VARCHAR(30),[Székhely helység] VARCHAR(255),[Székhely irányítószám] VARCHAR(20),[Székhely cím] VARCHAR(255),[Székhely ország] VARCHAR(255),[EV nyilvántartási szám] VARCHAR(50),[Cégjegyzék szám] VARCHAR(50),[Fájl tartalma] BYTEA,[Fájl neve] VARCHAR(250),[Fájl mérete (bájt)] INTEGER DEFAULT 0,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        ' Runs only after pt_t_cegadatok exists, since the method runs right after the CREATE
        ' statement for it.
        CegadatokFeltoltesePeldaKftvel()

        ' Fizetési mód and the default due-day count are NOT NULL, so every payment-method row
        ' must supply both. The two seed rows give 0 days and 10 days.
        SQL = "CREATE TABLE pt_t_fizetesimod ([Befizetés pénztárba] BOOLEAN DEFAULT FALSE,[Fizetési mód] VARCHAR(50) NOT NULL,[Számlát állítsa kifizetettre] BOOLEAN DEFAULT FALSE,[Alapértelmezett fizetési határidő napokban] INTEGER NOT NULL,[Új ügyfél esetén ez az alapértelmezett] BOOLEAN,[ENG] VARCHAR(50),[GER] VARCHAR(50),[SLK] VARCHAR(50),[ROM] VARCHAR(50),[ITA] VARCHAR(50),[pt_x_sargacsekknyomtatasimodok_id] INTEGER,[eid] INTEGER,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Befizetés pénztárba"
        sqlertekek(0).SqlMezoErteke = "TRUE"
        sqlertekek(1).SqlMezoNeve = "Fizetési mód"
        sqlertekek(1).SqlMezoErteke = "Készpénz"
        sqlertekek(2).SqlMezoNeve = "Számlát állítsa kifizetettre"
        sqlertekek(2).SqlMezoErteke = "TRUE"
        sqlertekek(3).SqlMezoNeve = "Alapértelmezett fizetési határidő napokban"
        sqlertekek(3).SqlMezoErteke = "0"
        sqlertekek(4).SqlMezoNeve = "Új ügyfél esetén ez az alapértelmezett"
        sqlertekek(4).SqlMezoErteke = "TRUE"
        ' The value 1 points at the first row inserted into pt_x_sargacsekknyomtatasimodok further
        ' below. That table is created later, and nothing ties these values together until then.
        sqlertekek(5).SqlMezoNeve = "pt_x_sargacsekknyomtatasimodok_id"
        sqlertekek(5).SqlMezoErteke = "1"
        ' eid is set explicitly (1 and 2) here instead of being copied from id as is done for the
        ' document blocks.
        sqlertekek(6).SqlMezoNeve = "eid"
        sqlertekek(6).SqlMezoErteke = "1"
        sqlertekek(7).SqlMezoNeve = "GER"
        sqlertekek(7).SqlMezoErteke = "Bargeld"
        sqlertekek(8).SqlMezoNeve = "ENG"
        sqlertekek(8).SqlMezoErteke = "Cash"
        SqlInsert("pt_t_fizetesimod", sqlertekek, False)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Befizetés pénztárba"
        sqlertekek(0).SqlMezoErteke = "FALSE"
        sqlertekek(1).SqlMezoNeve = "Fizetési mód"
        sqlertekek(1).SqlMezoErteke = "Utalás"
        sqlertekek(2).SqlMezoNeve = "Számlát állítsa kifizetettre"
        sqlertekek(2).SqlMezoErteke = "FALSE"
        sqlertekek(3).SqlMezoNeve = "Alapértelmezett fizetési határidő napokban"
        sqlertekek(3).SqlMezoErteke = "10"
        sqlertekek(4).SqlMezoNeve = "Új ügyfél esetén ez az alapértelmezett"
        sqlertekek(4).SqlMezoErteke = "FALSE"
        sqlertekek(5).SqlMezoNeve = "pt_x_sargacsekknyomtatasimodok_id"
        sqlertekek(5).SqlMezoErteke = "1"
        sqlertekek(6).SqlMezoNeve = "eid"
        sqlertekek(6).SqlMezoErteke = "2"
        sqlertekek(7).SqlMezoNeve = "GER"
        sqlertekek(7).SqlMezoErteke = "Überweisung"
        sqlertekek(8).SqlMezoNeve = "ENG"
        sqlertekek(8).SqlMezoErteke = "Bank transfer"
        SqlInsert("pt_t_fizetesimod", sqlertekek, False)

        ' Each cash register has its own currency, its own starting numbers for incoming and
        ' outgoing receipts, and its starting and maximum cash amounts. The two seed rows cover
        ' HUF and EUR.
        SQL = "CREATE TABLE pt_t_hazipenztar_alapadatok ([Pénztár neve] VARCHAR(30),[Pénztár jel] VARCHAR(3),[Pénznem] VARCHAR(3),[Első bevételi bizonylat sorszáma] INTEGER,[Első kiadási bizonylat sorszáma] INTEGER,[Kezdő pénzkészlet] DECIMAL(10,2),[Maximális pénzkészlet] DECIMAL(10,2),[Példányszám] INTEGER,[Egy lapra nyomtasson több példányt] BOOLEAN,[Aktív] BOOLEAN DEFAULT true ,[eid] INTEGER,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Pénztár neve"
        sqlertekek(0).SqlMezoErteke = "HUF pénztár"
        sqlertekek(1).SqlMezoNeve = "Pénztár jel"
        sqlertekek(1).SqlMezoErteke = "HUF"
        sqlertekek(2).SqlMezoNeve = "Pénznem"
        sqlertekek(2).SqlMezoErteke = "HUF"
        sqlertekek(3).SqlMezoNeve = "Első bevételi bizonylat sorszáma"
        sqlertekek(3).SqlMezoErteke = "1"
        sqlertekek(4).SqlMezoNeve = "Első kiadási bizonylat sorszáma"
        sqlertekek(4).SqlMezoErteke = "1"
        sqlertekek(5).SqlMezoNeve = "Kezdő pénzkészlet"
        sqlertekek(5).SqlMezoErteke = "100000"
        sqlertekek(6).SqlMezoNeve = "Maximális pénzkészlet"
        sqlertekek(6).SqlMezoErteke = "500000"
        sqlertekek(7).SqlMezoNeve = "Példányszám"
        sqlertekek(7).SqlMezoErteke = "1"
        sqlertekek(8).SqlMezoNeve = "Egy lapra nyomtasson több példányt"
        sqlertekek(8).SqlMezoErteke = "TRUE"
        sqlertekek(9).SqlMezoNeve = "Aktív"
        sqlertekek(9).SqlMezoErteke = "TRUE"
        sqlertekek(10).SqlMezoNeve = "eid"
        ' Here eid is given as an Integer, while other rows in this method pass numbers as strings
        ' such as "1". SqlInsert receives both forms.
        sqlertekek(10).SqlMezoErteke = 1
        SqlInsert("pt_t_hazipenztar_alapadatok", sqlertekek, False)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Pénztár neve"
        sqlertekek(0).SqlMezoErteke = "EUR pénztár"
        sqlertekek(1).SqlMezoNeve = "Pénztár jel"
        sqlertekek(1).SqlMezoErteke = "EUR"
        sqlertekek(2).SqlMezoNeve = "Pénznem"
        sqlertekek(2).SqlMezoErteke = "EUR"
        sqlertekek(3).SqlMezoNeve = "Első bevételi bizonylat sorszáma"
        sqlertekek(3).SqlMezoErteke = "1"
        sqlertekek(4).SqlMezoNeve = "Első kiadási bizonylat sorszáma"
        sqlertekek(4).SqlMezoErteke = "1"
        sqlertekek(5).SqlMezoNeve = "Kezdő pénzkészlet"
        sqlertekek(5).SqlMezoErteke = "500"
        sqlertekek(6).SqlMezoNeve = "Maximális pénzkészlet"
        sqlertekek(6).SqlMezoErteke = "3000"
        sqlertekek(7).SqlMezoNeve = "Példányszám"
        sqlertekek(7).SqlMezoErteke = "1"
        sqlertekek(8).SqlMezoNeve = "Egy lapra nyomtasson több példányt"
        sqlertekek(8).SqlMezoErteke = "TRUE"
        sqlertekek(9).SqlMezoNeve = "Aktív"
        sqlertekek(9).SqlMezoErteke = "TRUE"
        sqlertekek(10).SqlMezoNeve = "eid"
        sqlertekek(10).SqlMezoErteke = 2
        SqlInsert("pt_t_hazipenztar_alapadatok", sqlertekek, False)

        ' Csak egész defaults to TRUE, so a unit inserted without that column is treated as whole
        ' numbers only.
        SQL = "CREATE TABLE pt_t_mennyisegiegyseg ([Mértékegység] VARCHAR(10),[Csak egész lehet] BOOLEAN DEFAULT TRUE,[ENG] VARCHAR(10),[GER] VARCHAR(10),[SLK] VARCHAR(10),[ROM] VARCHAR(10),[ITA] VARCHAR(10),[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Mértékegység"
        sqlertekek(0).SqlMezoErteke = "Darab"
        ' Darab is marked whole-number-only, while the Óra and Kilo rows below set FALSE, which
        ' allows fractional quantities such as 1.5.
        sqlertekek(1).SqlMezoNeve = "Csak egész lehet"
        sqlertekek(1).SqlMezoErteke = "TRUE"
        sqlertekek(2).SqlMezoNeve = "ENG"
        sqlertekek(2).SqlMezoErteke = "Pcs"
        sqlertekek(3).SqlMezoNeve = "GER"
        sqlertekek(3).SqlMezoErteke = ""
        sqlertekek(4).SqlMezoNeve = "SLK"
        sqlertekek(4).SqlMezoErteke = ""
        sqlertekek(5).SqlMezoNeve = "ROM"
        sqlertekek(5).SqlMezoErteke = ""
        sqlertekek(6).SqlMezoNeve = "ITA"
        sqlertekek(6).SqlMezoErteke = ""
        SqlInsert("pt_t_mennyisegiegyseg", sqlertekek, False)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Mértékegység"
        sqlertekek(0).SqlMezoErteke = "Óra"
        sqlertekek(1).SqlMezoNeve = "Csak egész lehet"
        sqlertekek(1).SqlMezoErteke = "FALSE"
        sqlertekek(2).SqlMezoNeve = "ENG"
        sqlertekek(2).SqlMezoErteke = "Hour"
        sqlertekek(3).SqlMezoNeve = "GER"
        sqlertekek(3).SqlMezoErteke = ""
        sqlertekek(4).SqlMezoNeve = "SLK"
        sqlertekek(4).SqlMezoErteke = ""
        sqlertekek(5).SqlMezoNeve = "ROM"
        sqlertekek(5).SqlMezoErteke = ""
        sqlertekek(6).SqlMezoNeve = "ITA"
        sqlertekek(6).SqlMezoErteke = ""
        SqlInsert("pt_t_mennyisegiegyseg", sqlertekek, False)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Mértékegység"
        sqlertekek(0).SqlMezoErteke = "Kilo"
        sqlertekek(1).SqlMezoNeve = "Csak egész lehet"
        sqlertekek(1).SqlMezoErteke = "FALSE"
        sqlertekek(2).SqlMezoNeve = "ENG"
        sqlertekek(2).SqlMezoErteke = "Kg"
        sqlertekek(3).SqlMezoNeve = "GER"
        sqlertekek(3).SqlMezoErteke = ""
        sqlertekek(4).SqlMezoNeve = "SLK"
        sqlertekek(4).SqlMezoErteke = ""
        sqlertekek(5).SqlMezoNeve = "ROM"
        sqlertekek(5).SqlMezoErteke = ""
        sqlertekek(6).SqlMezoNeve = "ITA"
        sqlertekek(6).SqlMezoErteke = ""
        SqlInsert("pt_t_mennyisegiegyseg", sqlertekek, False)

        ' Tizedesek használata is per currency: the HUF row below sets FALSE and the EUR row sets
        ' TRUE. The same column name appears on document headers.
        SQL = "CREATE TABLE pt_t_penznemekesbankszamlak ([Tizedesek használata] BOOLEAN,[Pénznem] VARCHAR(3),[Bankszámlaszám] VARCHAR(50),[IBAN] VARCHAR(50),[SWIFT] VARCHAR(50),[Bank neve, címe] VARCHAR(50),[Aktív] BOOLEAN DEFAULT true ,[Alapértelmezett] BOOLEAN DEFAULT false,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Tizedesek használata"
        sqlertekek(0).SqlMezoErteke = "FALSE"
        sqlertekek(1).SqlMezoNeve = "Pénznem"
        sqlertekek(1).SqlMezoErteke = "HUF"
        sqlertekek(2).SqlMezoNeve = "Bankszámlaszám"
        sqlertekek(2).SqlMezoErteke = "11111111-22222222-33333333"
        sqlertekek(3).SqlMezoNeve = "IBAN"
        sqlertekek(3).SqlMezoErteke = ""
        sqlertekek(4).SqlMezoNeve = "SWIFT"
        sqlertekek(4).SqlMezoErteke = ""
        sqlertekek(5).SqlMezoNeve = "Bank neve, címe"
        sqlertekek(5).SqlMezoErteke = ""
        sqlertekek(6).SqlMezoNeve = "Aktív"
        sqlertekek(6).SqlMezoErteke = "TRUE"
        ' Only the HUF account is marked Alapértelmezett TRUE; the EUR row sets FALSE.
        sqlertekek(7).SqlMezoNeve = "Alapértelmezett"
        sqlertekek(7).SqlMezoErteke = "TRUE"
        SqlInsert("pt_t_penznemekesbankszamlak", sqlertekek, False)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Tizedesek használata"
        sqlertekek(0).SqlMezoErteke = "TRUE"
        sqlertekek(1).SqlMezoNeve = "Pénznem"
        sqlertekek(1).SqlMezoErteke = "EUR"
        sqlertekek(2).SqlMezoNeve = "Bankszámlaszám"
        sqlertekek(2).SqlMezoErteke = "33333333-11111111-22222222"
        sqlertekek(3).SqlMezoNeve = "IBAN"
        sqlertekek(3).SqlMezoErteke = ""
        sqlertekek(4).SqlMezoNeve = "SWIFT"
        sqlertekek(4).SqlMezoErteke = ""
        sqlertekek(5).SqlMezoNeve = "Bank neve, címe"
        sqlertekek(5).SqlMezoErteke = ""
        sqlertekek(6).SqlMezoNeve = "Aktív"
        sqlertekek(6).SqlMezoErteke = "TRUE"
        sqlertekek(7).SqlMezoNeve = "Alapértelmezett"
        sqlertekek(7).SqlMezoErteke = "FALSE"
        SqlInsert("pt_t_penznemekesbankszamlak", sqlertekek, False)

        ' The table is created empty and must exist before the call below fills it.
        SQL = "CREATE TABLE pt_t_telepules ([Irányítószám] VARCHAR(50),[Település neve] VARCHAR(50),[Ország] VARCHAR(50),[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        ' Feltoltes runs right after the CREATE statement, so the settlement table exists by the
        ' time it is called.
        vb_t_telepules_feltoltese.Feltoltes()

        ' Utolsó módosítás időpontja takes CURRENT_TIMESTAMP by default, so an insert that omits
        ' it records the time the row was inserted. The column does not change on later updates
        ' unless it is written explicitly.
        SQL = "CREATE TABLE pt_t_tetel ([Megnevezés] VARCHAR(255),[pt_t_mennyisegiegyseg_id] INTEGER,[ENG] VARCHAR(255),[GER] VARCHAR(255),[SLK] VARCHAR(255),[ROM] VARCHAR(255),[ITA] VARCHAR(255),[Utolsó módosítás időpontja] timestamp without time zone DEFAULT CURRENT_TIMESTAMP,[Szolgáltatás (nem vezet készletet)] BOOLEAN DEFAULT FALSE,[Besorolási szám (VTSZ, SZJ, TESZOR)] VARCHAR(20),[Cikkszám] VARCHAR(30),[Eladási nettó egységár] DECIMAL(15,4),[Eladási bruttó egységár] DECIMAL(15,4),[pt_t_afakulcs_id] INTEGER,[Pénznem] VARCHAR(3),[Aktív] BOOLEAN DEFAULT true ,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        ' Customer master data. The default payment method id and discount method id both default
        ' to 0, which does not match any SERIAL id, since those start at 1.
        SQL = "CREATE TABLE pt_t_ugyfel ([Ügyfélkód] VARCHAR(30),[Számlázási név] VARCHAR(255),[Adószám] VARCHAR(30),[Adószám közösségi] VARCHAR(30),[Számlázási település] VARCHAR(255),[Számlázási irányítószám] VARCHAR(255),[Számlázási ország] VARCHAR(255),[Számlázási cím] VARCHAR(255),[Postázási név] VARCHAR(255),[Postázási település] VARCHAR(255),[Postázási irányítószám] VARCHAR(255),[Postázási ország] VARCHAR(255),[Postázási cím] VARCHAR(255),[Kapcsolattartó neve] VARCHAR(255),[Telefon] VARCHAR(255),[Fax] VARCHAR(255),[Email] VARCHAR(255),[Megjegyzés] TEXT,[Alapértelmezett fizetési mód id] INTEGER DEFAULT 0,[Alapértelmezett fizetési határidő napokban] INTEGER DEFAULT 0,[Elektronikus számla kiállítása] BOOLEAN DEFAULT false,[Kedvezmény számítás módja id] INTEGER DEFAULT 0,[Kedvezmény százaléka] DECIMAL(10,2) DEFAULT 0,[Alapértelmezett fizetési mód kötelező használata] BOOLEAN DEFAULT false,[Ügyfél bankszámla száma] VARCHAR(255),[Ügyfél bank neve] VARCHAR(255),[Ügyfél bank SWIFT] VARCHAR(255),[Ügyfél bank IBAN] VARCHAR(255),[Megjegyzés megjelenítése bizonylat készítésekor] BOOLEAN DEFAULT false,[Aktív] BOOLEAN DEFAULT true ,[Ügyfél példány küldése emailben] BOOLEAN DEFAULT false,[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)


        ' Unlike most tables here, id is a plain INTEGER primary key, not SERIAL, so each insert
        ' must supply the id itself. A repeated id is rejected by the primary key.
        SQL = "CREATE TABLE pt_x_bizonylattipus ([Bizonylattípus megnevezése] VARCHAR(20),[Minimális példányok száma] INTEGER,[id] INTEGER PRIMARY KEY )"
        Sql2Execute(SQL)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Bizonylattípus megnevezése"
        sqlertekek(0).SqlMezoErteke = "Díjbekérő"
        sqlertekek(1).SqlMezoNeve = "Minimális példányok száma"
        sqlertekek(1).SqlMezoErteke = 1
        sqlertekek(2).SqlMezoNeve = "id"
        ' The explicit ids 1 to 4 given to these rows are the same type ids already used in the
        ' document blocks and closing texts above.
        sqlertekek(2).SqlMezoErteke = 1
        SqlInsert("pt_x_bizonylattipus", sqlertekek, False)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Bizonylattípus megnevezése"
        sqlertekek(0).SqlMezoErteke = "Szállítólevél"
        sqlertekek(1).SqlMezoNeve = "Minimális példányok száma"
        sqlertekek(1).SqlMezoErteke = 1
        sqlertekek(2).SqlMezoNeve = "id"
        sqlertekek(2).SqlMezoErteke = 2
        SqlInsert("pt_x_bizonylattipus", sqlertekek, False)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Bizonylattípus megnevezése"
        sqlertekek(0).SqlMezoErteke = "Számla"
        sqlertekek(1).SqlMezoNeve = "Minimális példányok száma"
        sqlertekek(1).SqlMezoErteke = 2
        sqlertekek(2).SqlMezoNeve = "id"
        sqlertekek(2).SqlMezoErteke = 3
        SqlInsert("pt_x_bizonylattipus", sqlertekek, False)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Bizonylattípus megnevezése"
        sqlertekek(0).SqlMezoErteke = "Árajánlat"
        sqlertekek(1).SqlMezoNeve = "Minimális példányok száma"
        sqlertekek(1).SqlMezoErteke = 1
        sqlertekek(2).SqlMezoNeve = "id"
        sqlertekek(2).SqlMezoErteke = 4
        SqlInsert("pt_x_bizonylattipus", sqlertekek, False)


        ' The menu table is created empty. The permission table above refers to its ids by number
        ' only.
        SQL = "CREATE TABLE pt_x_menurendszer ([Főmenü elem neve] VARCHAR(100),[Főmenü elem szövege] VARCHAR(100),[Almenü elem neve] VARCHAR(100),[Almenü elem szövege] VARCHAR(100),[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        ' The three rows seeded next get SERIAL ids in insert order, so the first one, Nincs, gets
        ' id 1. That is the id the payment-method rows above already point to.
        SQL = "CREATE TABLE pt_x_sargacsekknyomtatasimodok ([Sárga csekk nyomtatása] VARCHAR(30),[Leírás] VARCHAR(255),[id] SERIAL PRIMARY KEY )"
        Sql2Execute(SQL)

        SqlMezoEsErtek_reset(sqlertekek)

        sqlertekek(0).SqlMezoNeve = "Sárga csekk nyomtatása"
        sqlertekek(0).SqlMezoErteke = "Nincs"
        sqlertekek(1).SqlMezoNeve = "Leírás"
        sqlertekek(1).SqlMezoErteke = "Ebben az esetben nem történik sárga csekk nyomtatás."
        SqlInsert("pt_x_sargacsekknyomtatasimodok", sqlertekek, False)

        ' The array is not reset here on purpose: slots 0 and 1 keep the column names set for the
        ' previous row, and only their values are replaced. The same applies to the third row.
        sqlertekek(0).SqlMezoErteke = "Bizonylat első példányára"
        sqlertekek(1).SqlMezoErteke = "Az A4-es bizonylat alsó részén lévő sárga csekkre történik a nyomtatás."
        SqlInsert("pt_x_sargacsekknyomtatasimodok", sqlertekek, False)

        sqlertekek(0).SqlMezoErteke = "Különálló sárga csekk"
        sqlertekek(1).SqlMezoErteke = "Bizonylat kinyomtatása után külön sárga csekkre történik a nyomtatás."
        SqlInsert("pt_x_sargacsekknyomtatasimodok", sqlertekek, False)


        ' AdatbazisModositasok runs only after every base table and seed row above has been
        ' created.
        AdatbazisModositasok()

        ' NezetekLetrehozasaFrissitese is called last with False, so it runs after all tables and
        ' the changes made by AdatbazisModositasok are in place.
        NezetekLetrehozasaFrissitese(False)

        ' Leaving here on success keeps execution from falling through into the hiba label and
        ' reporting a failure that did not happen.
        Exit Sub
hiba:
        ' One message covers every failing step. The underlying exception from Err.GetException is
        ' passed to HibaUz with it, so the actual failing statement can be found from that
        ' exception.
        HibaUz("Üres adatbázis létrehozása nem sikerült.", Err.GetException)
    End Sub

End Class
