Imports JalnoRo.Licensing
Imports JalnoRo.Database
Imports JalnoRo.Functions
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Resources
Imports System.Xml
Imports System.Drawing
Imports System.Drawing.Imaging
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraExport
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Card
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading
Imports System.Globalization
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

''' <summary>
''' Shared helpers for the interest application: licence setup and checking, opening edit dialogs,
''' loading query rows into DevExpress grids, DES string encryption, saving and restoring layouts,
''' choosing the culture, and translating interface text through a string table. The routines rely
''' on shared state: AppMainForm, the database object Common and the fields in Variables. Order
''' therefore matters: Translate returns empty text until LoadLanguageStringTable has filled
''' Variables.LanguageStringTable, and routines that touch AppMainForm need the main form to exist.
''' Translation runs from ChangeFormLanguage through ChangeControlLanguage and TranslateControl to
''' TranslateString, which resolves "#n#" markers through Translate. Most caught errors are shown
''' through Message as a modal dialog.
''' </summary>
Module Functions
    Friend ApplicationParameterTable As DataTable = Nothing     'Tabela postavki programa
    ''' <summary>
    ''' Copied into every licence object built by CreateLicense.
    ''' </summary>
    Private validationKey As String = "<LICENSE_VALIDATION_KEY>"
    ''' <summary>
    ''' Written only on the path of CheckLicense that calls Register, because a valid full licence
    ''' returns before reaching that assignment; in that case it keeps its previous value.
    ''' </summary>
    Friend EvaluationLicense As Boolean = False
    ''' <summary>
    ''' Assigned outside this module. SetSubscriptionInfo and TranslateMainForm dereference it
    ''' directly, and EditRecord uses it as the default dialog owner, so these need the main form to
    ''' exist first.
    ''' </summary>
    Friend AppMainForm As frmMainForm
#Region "Licensiranje"
    ''' <summary>
    ''' Key and IV are shared by EncryptString and DecryptString, and both decode them from Base64
    ''' on every call, so text encrypted with one pair can only be read back while both values stay
    ''' the same.
    ''' </summary>
    Private sCryptoKey As String = "<CRYPTO_KEY_BASE64>"
    Private sCryptoIV As String = "<CRYPTO_IV_BASE64>"
    ''' <summary>
    ''' Builds a fresh licence object on each call, stored in the registry and carrying a fixed
    ''' application identity and image. CheckLicense and the GetLicenseAndVersion interface method
    ''' both start from it, so they judge the same settings.
    ''' </summary>
    Friend Function CreateLicense() As JalnoRoLicense
        Dim License As New JalnoRoLicense

        With License
            .ValidationKey = validationKey
            .StorageMode = JalnoRoLicense.LicenseStorageMode.ToRegistry
            .EvaluationLicense = "<EVALUATION_LICENSE>"
            .ApplicationName = "JalnoRo Software Interest"
            .ApplicationManufacturer = "JalnoRo Software"
            .ApplicationDescription = "Program za izračun kamata i obradu uplata"
            .ApplicationImage = My.Resources.Calendar_day
        End With

        Return License
    End Function

    ''' <summary>
    ''' A missing, invalid or evaluation licence goes to Register, and the result then depends on
    ''' IsValid afterwards. A valid full licence returns True at once, unless the service reports it
    ''' disabled; in that case the message is shown, the licence is cleared and False is returned.
    ''' </summary>
    Friend Function CheckLicense() As Boolean
        Dim License As JalnoRoLicense = CreateLicense()
        If Not License.IsValid OrElse License.IsEvaluation Then 'Ako nema licence - formiramo evaluation inače pokrećemo najavni ekran
            License.Register()
        Else
            If License.IsLicenseDisabledInService Then
                MsgBox("License is disabled")
                License.ClearLicence()
                Return False
            Else
                Return True
            End If
        End If
        ' Reached only after Register, so the flag reflects the licence state after registration.
        EvaluationLicense = License.IsEvaluation
        If License.IsValid = False Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region

#Region " Uređivanje podatka "
' ##############################################################################
    Public Sub Main()
    End Sub
    ' Funkcija je zaslužna za prikaz ekrana u programu prema nekom od zadanih oblikova
    ' !!! Ova rutina se koristi unutar nekog pocedura !!!
    Public Function EditRecord(ByVal EditForm As Object, _
                            ByVal ID As String, _
                            ByVal ParentForm As Form, _
                            ByVal ParamArray ParamObject() As String) As String
        ' EditRecord: loads an existing record or starts a new one in the dialog's TM object, then
        ' shows the dialog. AKey stays empty unless the dialog closes with OK, so the caller can
        ' read an empty result as a cancel.
        Dim AKey As String = ""
        Dim AParams As SortedList
        Dim i As Integer

        ' EditForm is late-bound as Object, so it must expose TM (with Common, PrimaryKeyValue,
        ' Command and DefaultValues) and ShowDialog; a missing member fails only at run time.
        EditForm.TM.Common = Common
        EditForm.TM.PrimaryKeyValue = ID
        ' A non-blank ID runs a select for that record. A blank or whitespace-only ID starts a new
        ' record seeded with defaults from ParamObject.
        If Trim(ID) <> "" Then
            EditForm.TM.Command(TransactionManager.CommandType.Command_Select)
        Else
            AParams = New SortedList
            ' ParamObject is read as name/value pairs: ("naziv","X","oib","1") gives keys naziv
            ' and oib. An odd count fails on the last name with an index error, and a repeated
            ' name throws from SortedList.Add.
            For i = 0 To ParamObject.Length - 1 Step 2
                AParams.Add(ParamObject(i).ToString, ParamObject(i + 1))
            Next

            EditForm.TM.DefaultValues = AParams
            EditForm.TM.Command(TransactionManager.CommandType.Command_New)
        End If

        If ParentForm Is Nothing Then
            ParentForm = Functions.AppMainForm
        End If

        If EditForm.ShowDialog(ParentForm) = DialogResult.OK Then
            ' The key is read after the dialog closes, so for a new record it is whatever value TM
            ' holds at that point.
            AKey = EditForm.TM.PrimaryKeyValue.ToString
        End If

        Return AKey
    End Function
    ' ##############################################################################
#End Region

    ''' <summary>
    ''' CreateGridRow runs SQL, optionally restricted to one id. It then either appends the first
    ''' result row to the grid's DataTable (INSERT) or copies that row's values into CurrentRow (any
    ''' other mode). It returns Nothing when the query finds no rows.
    ''' </summary>
    Public Function CreateGridRow(ByVal Grid As GridControl, _
                                  ByVal CurrentRow As DataRow, _
                                  ByVal SQL As String, _
                                  ByVal Rec_ID As String, _
                                  Optional ByVal ActionMode As eActionMode = eActionMode.INSERT, _
                                  Optional ByVal ID_Alias As String = "") As DataRow
        Dim Table As DataTable
        Dim AFilter As String

        AFilter = SQL
        ' Priprema za filtriranje retka
        ' =============================
        If ID_Alias <> "" Then ID_Alias &= "."

        ' With SQL "SELECT * FROM t p", Rec_ID "5" and ID_Alias "p", the filter becomes "SELECT *
        ' FROM t p WHERE p.id=5". SQL must therefore carry no WHERE clause of its own, and Rec_ID
        ' is inserted without quotes.
        If Rec_ID <> "" Then
            AFilter &= " WHERE " & ID_Alias & "id=" & Rec_ID
        End If
        Table = Common.GetDataTable(AFilter)

        ' Returning here before touching the grid leaves an unbound grid still unbound.
        If Table.Rows.Count <= 0 Then
            Return Nothing
        End If

        ' On the first call, an unbound grid gets an empty clone, so its columns match the query.
        ' Later calls cast DataSource to DataTable, so a grid bound to another source type throws
        ' here.
        If Grid.DataSource Is Nothing Then
            Grid.DataSource = Table.Clone()
        End If
        Dim MTable As DataTable = CType(Grid.DataSource, DataTable)

        If ActionMode = eActionMode.INSERT Then
            ' ImportRow copies both the values and the row state. The imported row is the last
            ' one, and it is returned so the caller can focus it.
            MTable.ImportRow(Table.Rows(0))
            Return MTable.Rows(MTable.Rows.Count - 1)
        Else
            ' Only columns present in both CurrentRow's table and the result are copied, and
            ' CurrentRow must not be Nothing in this mode. The returned row is the query row, not
            ' CurrentRow.
            For Each AColumn As DataColumn In CurrentRow.Table.Columns
                If Table.Columns(AColumn.ColumnName) IsNot Nothing Then
                    CurrentRow.Item(AColumn.ColumnName) = Table.Rows(0).Item(AColumn.ColumnName)
                End If
            Next
            Return Table.Rows(0)
        End If
    End Function

    ' Funkcija vraća poziciju retka unutar grida gdje se nalazi traženi kriterij.
    ' FieldName je naziv polja po kojem je vezan grid
    ' Parametar 'FieldName' predstavlja naziv kolone u podacima koji se koriste u Gridu
    ' koji kreću u rasponu [id; naziv; oib; ..]
    ' Key predstavlja vrijednost podatka koji se traži u tabeli.
    Public Function GetGridViewRowIndex(ByVal View As GridView,
                                        ByVal Key As String,
                                        Optional ByVal FieldName As String = "id") As Integer

        Dim Row As DataRow
        Dim i As Integer

        ' Walks row handles 0 to RowCount-1 and skips group rows. The comparison is on upper-cased
        ' strings, so Key "ab" matches "AB" and the first match wins. A missing FieldName throws,
        ' which opens the error dialog and returns -1.
        Try
            Row = Nothing
            For i = 0 To View.RowCount - 1
                If View.IsDataRow(i) Then
                    Row = View.GetDataRow(i)
                    If Not TypeOf (Row.Item(FieldName)) Is DBNull AndAlso Row.Item(FieldName).ToString.ToUpper = Key.ToUpper Then
                        Return i
                    End If
                End If
            Next
            Return -1
        Catch ex As Exception
            Message(ex)
            Return -1
        End Try
    End Function

    ' Funkcija vraca vrijednosti odabranog polja u vidu polja. Npr ako se odredi
    ' Prezime tada funkcija vraca polje prezimena.
    Public Function GetGridViewListArray(ByVal View As GridView, _
                                    ByVal FieldName As String, _
                                    Optional ByVal JustSelected As Boolean = False) As String()

        ' Stays Nothing when no rows are collected, so callers get Nothing rather than an empty
        ' array.
        Dim Result() As String = Nothing
        Dim i As Integer = 0, j As Integer = 0
        Dim Row As DataRow = Nothing

        If JustSelected Then
            ' GetDataRow returns Nothing for selected group rows, and those are skipped. The array
            ' grows by one element per value through ReDim Preserve.
            For Each IndexRow As Integer In View.GetSelectedRows()
                i = IndexRow
                Row = View.GetDataRow(i)
                If Row Is Nothing Then Continue For
                ReDim Preserve Result(j)
                Result(j) = Row(FieldName).ToString
                j += 1
            Next
        Else
            For i = 0 To View.DataRowCount - 1
                Row = View.GetDataRow(i)
                ReDim Preserve Result(j)
                Result(j) = Row(FieldName).ToString
                j += 1
            Next
        End If

        Return Result
    End Function

#Region " Enkripcija podataka "
' ##############################################################################
    ' Funkcija koja enkriptira ulaznu varijablu Value korištenjem DES
    ' algoritma enkriptiranja.
    Friend Function EncryptString(ByVal Value As String) As String
        ' DES runs with the fixed key and IV and the provider's default CBC mode and PKCS7
        ' padding, and the result is returned as Base64. A 5-byte UTF-8 string pads to one 8-byte
        ' block, which gives 12 Base64 characters.
        Dim CryptoProv As New Security.Cryptography.DESCryptoServiceProvider
        Dim CryptoTrans As ICryptoTransform
        Dim CryptoStream As CryptoStream
        Dim ValueBytes As Byte()

        ' Priprema Cryptography objekta.
        CryptoProv.Key = Convert.FromBase64String(sCryptoKey)
        CryptoProv.IV = Convert.FromBase64String(sCryptoIV)
        CryptoTrans = CryptoProv.CreateEncryptor()

        ' Učitavanje ulaznog stringa u bufor tipa Byte.
        ValueBytes = Encoding.UTF8.GetBytes(Value)

        ' Izvršavanje kriptiranje pomoću kriptirajućeg stream-a
        Dim ms As New MemoryStream
        CryptoStream = New CryptoStream(ms, CryptoTrans, CryptoStreamMode.Write)
        CryptoStream.Write(ValueBytes, 0, ValueBytes.Length)
        ' FlushFinalBlock writes the padded last block; without it the output would lack that
        ' block. Closing the stream also closes ms, but ToArray still works on a closed
        ' MemoryStream.
        CryptoStream.FlushFinalBlock()
        CryptoStream.Close()

        Return Convert.ToBase64String(ms.ToArray)
    End Function

    ' Funkcija vraća dekriptirani string koji je kriptiran Value.
    Friend Function DecryptString(ByVal Value As String) As String
        Dim CryptoProv As New Security.Cryptography.DESCryptoServiceProvider
        Dim CryptoTrans As ICryptoTransform
        Dim CryptoStream As CryptoStream
        Dim ValueBytes As Byte()

        ' Priprema Cryptography objekta.
        CryptoProv.Key = Convert.FromBase64String(sCryptoKey)
        CryptoProv.IV = Convert.FromBase64String(sCryptoIV)
        CryptoTrans = CryptoProv.CreateDecryptor()

        ' Učitavanje ulaznog stringa u bufor tipa Byte.
        ValueBytes = Convert.FromBase64String(Value)

        ' Izvršavanje dekriptiranja pomoću kriptirajućeg stream-a
        Dim ms As New MemoryStream
        CryptoStream = New CryptoStream(ms, CryptoTrans, CryptoStreamMode.Write)
        CryptoStream.Write(ValueBytes, 0, ValueBytes.Length)
        CryptoStream.FlushFinalBlock()
        CryptoStream.Close()

        ' The decryptor strips the padding, so the exact original UTF-8 bytes are turned back into
        ' text.
        Return Encoding.UTF8.GetString(ms.ToArray)
    End Function
' ##############################################################################
#End Region

#Region " Konverzija datoteka u oblik pogodan za čuvanje "
' ##############################################################################
    ' Funkcija vraća polje bajtova pomoću kojeg se može generirati Image objekt.
    ' Ovo je koristno kod čuvanja podatka u bazi jer se ovako dobiveni podaci čuvaju
    ' kao BLOB element.
    Public Function ImageToByteArray(ByVal image As System.Drawing.Image) As Byte()
        Dim ms As MemoryStream = New MemoryStream()
        ' Always saves as PNG whatever the source format was, so the stored bytes decode back with
        ' Image.FromStream.
        image.Save(ms, ImageFormat.Png)
        Dim imageBytes() As Byte = ms.ToArray()
        ms.Close()
        Return imageBytes
    End Function
    ' ##############################################################################
#End Region

#Region " XML karakteristike "
' ##############################################################################
' ##############################################################################
    Public Function CreateXMLElement(ByVal Doc As XmlDocument, ByVal Name As String, ByVal Value As String) As XmlElement
        Dim el As XmlElement = Doc.CreateElement(Name)
        ' InnerText escapes markup characters, so Value is stored as plain text and not parsed as
        ' XML.
        el.InnerText = Value
        Return el
    End Function

    Public Sub SaveLayoutToXML(ByVal BM As BarManager, ByVal Name As String)
        ' Any write failure, such as a missing folder, is silently ignored and the layout is
        ' simply not saved. Both overloads build the same path from Name, so a BarManager and a
        ' GridView saved under one Name overwrite each other's file.
        On Error Resume Next
        BM.SaveLayoutToXml(Variables.UserDataPath & Name & ".xml")
    End Sub

    Public Sub SaveLayoutToXML(ByVal View As GridView, ByVal Name As String)
        On Error Resume Next
        View.SaveLayoutToXml(Variables.UserDataPath & Name & ".xml")
    End Sub

    Public Sub RestoreLayoutFromXML(ByVal BM As BarManager, ByVal Name As String)
        On Error Resume Next
        Dim FileName As String

        FileName = Variables.UserDataPath & Name & ".xml"
        ' Skips the restore when no layout was ever saved. Errors during the restore are ignored,
        ' which leaves the current layout in place.
        If System.IO.File.Exists(FileName) Then
            BM.RestoreLayoutFromXml(FileName)
        End If
    End Sub

    Public Sub RestoreLayoutFromXML(ByVal View As GridView, ByVal Name As String)
        On Error Resume Next
        Dim FileName As String
        FileName = Variables.UserDataPath & Name & ".xml"
        If System.IO.File.Exists(FileName) Then
            View.RestoreLayoutFromXml(FileName)
        End If
    End Sub
' ##############################################################################
#End Region

#Region " Prikazivanje grešaka aplikacije "
    ' ##############################################################################
    ' Ova funkcija ima zadatak obavijestiti korisnika o pogrešci.
    ' !!! Inače tipovi pogrešaka vraćani funkcijom ERR ne uzimaju se u obzir !!!
    Public Sub Message(ByVal ex As Exception, Optional ByVal sError As String = "")
        ' sError is never used; only the exception is shown, in a modal dialog with no owner.
        Dim oDialog As New frmErrorMessage()

        oDialog.ErrorMessage = ex

        oDialog.ShowDialog()
    End Sub
    ' ##############################################################################
#End Region

#Region " Funkcije za rad sa DataTable objektima "
    ' ##############################################################################
    ' Funkcija prazni red u tablici Table_Name u polju nazvanom Field_Name
    ' Razlog funkcije je pokrivanje DBNull vrijednosti polja
    Public Function GetRowValue(ByVal Row As DataRow, ByVal FieldName As String, Optional ByVal FormatString As String = "") As String
        ' Ako je tražena vrijednost reda Null ili ne postoji tada se vraća prazan string
        If Row Is Nothing OrElse TypeOf Row(FieldName) Is DBNull Then Return String.Empty

        ' A column missing from Row already threw in the check above. The format string goes
        ' through VB Format using the current culture: 1234.5 with "0.00" gives "1234,50" under
        ' hr-HR.
        If FormatString <> "" Then
            Return Format(Row(FieldName), FormatString)
        End If

        Return Row(FieldName).ToString()
    End Function
    ' ##############################################################################
#End Region

#Region " Izdvajanje identifikatora "
    ' ##############################################################################
    Public Function GetAppGuid() As String
        ' Returns the GUID stored at root/g in settings.xml. If the file or node is missing, or
        ' loading fails (errors resume), it creates a new GUID and writes it. If that write fails,
        ' the GUID is still returned but not kept, so the next call produces a different one.
        On Error Resume Next

        Dim sFile As String
        Dim oSettings As XmlDocument
        Dim XApp As XmlNode
        Dim Ret As String = ""
        Dim Append As Boolean = False

        sFile = Variables.ApplicationDataPath & "settings.xml"

        oSettings = New XmlDocument

        ' Učitava vrijednost konfiguracije ako se u XML datoteci nalaze stavke
        ' Ako je nađena vrijednost tada se ona vraća.
        If File.Exists(sFile) Then
            oSettings.Load(sFile)
            XApp = oSettings.SelectSingleNode("root/g")
            If XApp Is Nothing Then
                Append = False
            Else
                Append = True
                Return XApp.InnerText
            End If
        End If

        If Not Append Then
            ' Ako nije nađena vrijednost - kreira se nova i generira se vrijednost
            Dim App As System.Guid = System.Guid.NewGuid()
            Ret = App.ToString
            ' Replaces the entire file, so any other content in settings.xml is lost when the node
            ' was missing.
            File.WriteAllText(sFile, "<root><g>" & Ret & "</g></root>")
            Return Ret
        End If
        Return Nothing
    End Function
    ' ##############################################################################
    Friend Function GetIdentity() As Integer
        ' Asks the database for @@identity, the last identity value generated on the connection.
        ' It returns -1 when no row comes back; otherwise the value passes through DBNullLong and
        ' is returned as Integer.
        Dim Row As DataRow = Common.GetDataRow("SELECT @@identity")

        If Row Is Nothing Then Return -1
        Return DBNullLong(Row(0))
    End Function
#End Region

    ' Informacije o validnosti pretplate
    Friend Sub SetSubscriptionInfo(ByVal IsSubscripted As Boolean, ByVal SubscriptionDate As DateTime, ByVal SubscriptionDays As Integer)
        ' The subscription values are stored in Variables before the status item on the main form
        ' is updated.
        Variables.IsSubscripted = IsSubscripted
        Variables.SubscriptionDate = SubscriptionDate
        Variables.SubscriptionDays = SubscriptionDays

        Dim tp As New DevExpress.Utils.SuperToolTip()
        Dim tpa As New DevExpress.Utils.SuperToolTipSetupArgs
        With AppMainForm.pb_subscription
            If Not IsSubscripted Then
                .Caption = "Nema aktivne pretplate."
                .Glyph = My.Resources.subscription_off
                tpa.Contents.Text = "Kada nema aktivne pretplate program ne ažurira automatski izmjene kamatnih lista, te nemate pristup novim verzijama programa. Produžite pretplatu što skorije."
            Else
                ' 29 remaining days show the warning with "29 dana", while 30 or more show the
                ' active state. Zero or negative days with IsSubscripted True also fall into the
                ' warning branch.
                If SubscriptionDays < 30 Then
                    .Caption = "Pretplata završava za " & SubscriptionDays & " dana."
                    .Glyph = My.Resources.subscription_warning
                    tpa.Contents.Text = "Pretplata će uskoro isteći. Produžite pretplatu što skorije."
                Else
                    .Caption = "Pretplata je aktivna."
                    .Glyph = My.Resources.subscription_on
                    tpa.Contents.Text = "Pretplata je aktivna. Imate pristup novim verzijama programa, te automatskom ažuriranju kamatnih lista"
                End If
            End If

            ' The tooltip reuses the glyph and caption just chosen, so its header always matches
            ' the status item.
            tpa.Contents.Image = .Glyph
            tpa.Title.Text = .Caption
            tp.Setup(tpa)

            .SuperTip = tp
            ' Whichever branch ran, the item is forced visible.
            .Visibility = BarItemVisibility.Always
        End With
    End Sub

#Region " Notifikacije informacija "
    Public Sub AddNotification(ByVal NotificationText As String)
        ' Only queues the text; nothing in this module displays it.
        Variables.UpdateQueue.Add(NotificationText)
    End Sub
#End Region

#Region " Definiranje Regex formata datuma "
    Public Function GetDateRegex() As String
        ' Matches day, month and year separated by dots. The day can be 01–09, a single 4–9, 10–29
        ' or 30–31; the month can be a single 2–9, 01–09 or 10–12; the year has two or four
        ' digits. "05.11.2023" matches. The day is not checked against the month, so "31.02.2023"
        ' passes the mask.
        Return "(0[1-9]|[4-9]|[1-2][0-9]|3[0-1])[.]([2-9]|0[1-9]|1[0-2])[.](\d{2}|\d{4})"
    End Function

    Public Sub SetDateEditRegex(ByVal C As DateEdit)
        With C.Properties
            With .Mask
                .MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                .EditMask = GetDateRegex()
                .PlaceHolder = "_"c
                .ShowPlaceHolders = True
            End With
            .EditMask = GetDateRegex()
            ' Display and edit formats are both "dd.MM.yyyy", so a date typed with a two-digit
            ' year shows with four digits once it is parsed.
            .DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            .DisplayFormat.FormatString = "dd.MM.yyyy"
            .EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            .EditFormat.FormatString = "dd.MM.yyyy"
        End With
    End Sub

    ''' <summary>
    ''' Applies the same mask and formats to a repository item, which covers date editors used
    ''' inside grids.
    ''' </summary>
    Public Sub SetDateEditRegex(ByVal C As RepositoryItemDateEdit)
        With C
            With .Mask
                .MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                .EditMask = GetDateRegex()
                .PlaceHolder = "_"c
                .ShowPlaceHolders = True
            End With
            .EditMask = GetDateRegex()
            .DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            .DisplayFormat.FormatString = "dd.MM.yyyy"
            .EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            .EditFormat.FormatString = "dd.MM.yyyy"
        End With
    End Sub

#End Region

    Public Sub SetCulture()
        Try
            ' Reads the country code from interest_config, with "hr" when it is blank.
            ' AppCultureID keeps this short code; ChangeCulture reads the value again itself and
            ' does not use AppCultureID.
            Dim CultureName As String = Trim(DBNullStr(Common.GetSingleValue("interest_config", "country", "", "", "id")))

            If CultureName = "" Then CultureName = "hr"
            Variables.AppCultureID = CultureName
            ChangeCulture()
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    Public Sub ChangeCulture()
        Try
            Dim CultureName As String = Trim(DBNullStr(Common.GetSingleValue("interest_config", "country", "", "", "id")))

            If CultureName = "" Then CultureName = "hr"
            ' "hr" maps to hr-HR, and "sr" or "cg" in any case maps to sr-Latn-RS. Other values go
            ' to CultureInfo unchanged, so an unknown name throws; the exception is caught and
            ' shown, and the thread culture stays as it was.
            Select Case LCase(CultureName)
                Case "hr"
                    CultureName = "hr-HR"
                Case "sr", "cg"
                    CultureName = "sr-Latn-RS"
            End Select

            ' AppUICulture is the value Translate uses when it gets no CP.
            Variables.AppUICulture = CultureName
            Thread.CurrentThread.CurrentCulture = New CultureInfo(CultureName)
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(CultureName)
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    Friend Sub TranslateMainForm()
        ChangeFormLanguage(AppMainForm, AppMainForm.BM)
    End Sub

    ' Prevod teksta kontrola forme na trenutni jezik
    Public Sub ChangeFormLanguage(ByVal o As Form, Optional ByVal BM As BarManager = Nothing)
        Dim c As Control
        ' Grids have only their column captions translated. Every other control is translated
        ' through its properties and then searched recursively, so the child controls of a grid
        ' are never visited.
        For Each c In o.Controls
            If TypeOf (c) Is DevExpress.XtraGrid.GridControl Then
                ChangeGridLanguage(c)
            Else
                TranslateControl(c)
                ChangeControlLanguage(c)
            End If
        Next

        If BM IsNot Nothing Then
            Dim Item As BarItem
            For Each Item In BM.Items
                ' ReplaceValue True means a caption such as "#12#" is replaced by the whole
                ' translated text.
                Item.Caption = TranslateString(Item.Caption, , True)
            Next
        End If
    End Sub

    Public Sub ChangeControlLanguage(ByVal ct As Control)
        Dim c As Control
        For Each c In ct.Controls
            If TypeOf (c) Is DevExpress.XtraGrid.GridControl Then
                ChangeGridLanguage(c)
            Else
                TranslateControl(c)
                ChangeControlLanguage(c)
            End If
        Next
    End Sub

    Private Sub ChangeGridLanguage(ByVal g As Object)
        Dim Grid As DevExpress.XtraGrid.GridControl
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView
        Dim GridColumn As DevExpress.XtraGrid.Columns.GridColumn

        Grid = CType(g, DevExpress.XtraGrid.GridControl)

        ' The loop variable is typed GridView, so every view in the grid must be a GridView or
        ' derived from it (for example BandedGridView); any other view type fails the cast.
        For Each View In Grid.Views
            For Each GridColumn In View.Columns
                GridColumn.Caption = TranslateString(GridColumn.Caption, , True)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Non-string values, including Nothing, become empty text, and TranslateString leaves empty
    ''' text untranslated.
    ''' </summary>
    Private Function GetPropertyValue(ByVal value As Object) As String
        If TypeOf value Is String Then
            Return value.ToString()
        End If
        Return String.Empty
    End Function

    Public Sub TranslateControl(ByVal c As Control)
        ' Reads every public property, translates it if it holds a "#n#" marker, and writes the
        ' result back. Resume Next skips properties that throw on read or write, such as indexed
        ' or read-only ones.
        On Error Resume Next
        Dim AKey As String = ""
        Dim sNewString As String
        Dim bIsTranslated As Boolean = False
        Dim Prefix As String

        Prefix = c.Name & vbLf & vbLf
        AKey = c.ToString

        For Each Prop As PropertyInfo In c.GetType.GetProperties

            If Prop.MemberType = MemberTypes.Property Then
                sNewString = ""
                sNewString = GetPropertyValue(Prop.GetValue(c, Nothing))
                ' bIsTranslated is passed ByRef so TranslateString can report that it found a
                ' marker.
                sNewString = TranslateString(sNewString, bIsTranslated)
                If bIsTranslated = True Then
                    Prop.SetValue(c, sNewString, Nothing)
                End If
            End If
        Next

    End Sub

    Public Function TranslateString(ByVal Value As String, Optional ByRef TranslationFound As Boolean = False, Optional ByVal ReplaceValue As Boolean = True) As String
        Dim iPos As Integer = 1
        Dim iPosEnd As Integer = 0

        ' Nothing compares equal to "" in VB, so Nothing is returned unchanged. Only the first
        ' pair of # signs is examined.
        If Value <> "" Then
            iPos = 1
            iPosEnd = 0
            iPos = InStr(1, Value, "#")
            If iPos > 0 Then iPosEnd = InStr(iPos + 1, Value, "#")

            If iPos > 0 AndAlso iPosEnd > 0 Then
                Dim sParam As String
                Dim sRet As String = ""

                ' Mid is 1-based: in "#12#", iPos is 1 and iPosEnd is 4, so Mid(Value, 2, 2) gives
                ' "12".
                sParam = Mid(Value, iPos + 1, iPosEnd - iPos - 1)
                If sParam <> "" AndAlso IsNumeric(sParam) Then
                    TranslationFound = True
                    sRet = Trim(Translate(CInt(sParam)))

                    ' When the lookup is empty the original text is kept, but TranslationFound has
                    ' already been set to True.
                    If sRet = "" Then
                        Return Value
                    End If

                    ' For "Save #12#", ReplaceValue False gives "Save " followed by the
                    ' translation of 12, while True returns only the translation.
                    If ReplaceValue = False Then
                        Return Replace(Value, "#" & sParam & "#", sRet)
                    Else
                        Return sRet
                    End If
                End If
            End If
        End If

        Return Value
    End Function

#Region " Load string table "
    Friend Sub LoadLanguageStringTable()
        ' Loads the embedded resource named after the assembly plus ".Strings.xml"; if that
        ' resource is missing, the stream is Nothing and loading fails.
        Dim xml As XmlDocument = New XmlDocument
        Dim sResourceName As String = _
            System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".Strings.xml"
        Using oStream As Stream = Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(sResourceName)
            xml.Load(oStream)
        End Using

        ' Replaces the whole table on each call, so calling it again does not add duplicate rows.
        Variables.LanguageStringTable = New DataTable
        Dim Row As DataRow = Nothing
        Dim sID As Integer = 0

        With Variables.LanguageStringTable.Columns
            .Add("id", GetType(System.Int32))
            .Add("cp")
            .Add("text")
        End With

        ' Each strings/s element needs an id attribute, or ItemOf returns Nothing and the line
        ' throws. Each child named after a culture code becomes a row: <s
        ' id="12"><hr-HR>a</hr-HR><en>b</en></s> gives two rows with id 12. Children with empty
        ' text are skipped.
        For Each envar As XmlNode In xml.SelectNodes("strings/s")
            If envar.Attributes.ItemOf("id").InnerText <> "" AndAlso DBNullStr(envar.Attributes.ItemOf("id").InnerText) <> "" Then
                sID = CInt(Trim(envar.Attributes.ItemOf("id").InnerText))
                For Each envar1 As XmlNode In envar.ChildNodes
                    If envar1.InnerText <> "" Then
                        Row = Variables.LanguageStringTable.NewRow()
                        Row("id") = sID
                        Row("cp") = envar1.Name
                        Row("text") = envar1.InnerText
                        Variables.LanguageStringTable.Rows.Add(Row)
                    End If
                Next
            End If
        Next
    End Sub
#End Region

#Region " Prevod stringa "
    Friend Function Translate(ByVal StringID As Integer, Optional ByVal CP As String = "") As String
        ' Returns empty text until LoadLanguageStringTable has run.
        If Variables.LanguageStringTable Is Nothing Then Return String.Empty
        If CP = "" Then CP = Variables.AppUICulture

        Dim ds() As DataRow
        Dim sCP2 As String

        ' The code is normalised by its first two letters: hr or sl to hr-HR, sr or cg to sr, and
        ' anything else to en-EN. For example, AppUICulture "sr-Latn-RS" becomes "sr".
        Select Case UCase(Mid(CP, 1, 2))
            Case "HR", "SL"
                CP = "hr-HR"
            Case "SR", "CG"
                CP = "sr"
            Case Else
                CP = "en-EN"
        End Select

        ' Provjera da li postoji izvorno stringpak
        ds = Variables.LanguageStringTable.Select("id=" & StringID.ToString & " AND cp='" & CP & "'")
        If Not ds Is Nothing AndAlso ds.Length > 0 Then
            Return ds(0).Item("text")
        End If

        ' Provjera da li postoji alternativni string pak
        sCP2 = CP.Split("-"c)(0)
        ds = Variables.LanguageStringTable.Select("id=" & StringID.ToString & " AND cp='" & sCP2 & "'")
        If Not ds Is Nothing AndAlso ds.Length > 0 Then
            Return ds(0).Item("text")
        End If

        ' Traži bilo koji string čija oznaka počinje sa sCP2
        For Each _dr As DataRow In Variables.LanguageStringTable.Select("id=" & StringID.ToString)
            ' Like treats "*" as a wildcard. When several codes match, the table's row order
            ' decides which one wins.
            If _dr("cp") Like sCP2 & "*" Then
                Return _dr("text")
            End If
        Next

        ' Traži da li postoji defaultni string
        ds = Variables.LanguageStringTable.Select("id=" & StringID.ToString & " AND cp='en'")
        If Not ds Is Nothing AndAlso ds.Length > 0 Then
            Return ds(0).Item("text")
        End If

        Return String.Empty
    End Function

    Friend Function TranslateWithFormat(ByVal StringID As Integer, ByVal CP As String, ByVal ParamArray FormatString() As String) As String
        ' The translation is used as the format string, so an empty translation gives empty text,
        ' and a placeholder index beyond the supplied arguments throws FormatException.
        Return String.Format(Translate(StringID, CP), FormatString)
    End Function
#End Region

    ''' <summary>
    ''' Used by CreateGridRow: INSERT appends a row to the grid's table, and any other value
    ''' overwrites CurrentRow.
    ''' </summary>
    Public Enum eActionMode
        INSERT
        UPDATE
    End Enum
End Module
