Imports System.Reflection
Imports System.Net
Imports DevExpress.XtraEditors
Imports JalnoRo.Functions
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' Funkcije pomoci
''' </summary>
Public Module Helpers

  ''' <summary>
  ''' Funkcija koja se koristi prije insert-a i update-a u bazu.
  ''' Provjerava sadrze li vrijednost polja prosljedjene kao parametri. Vraca boolean vrijednost.
  ''' </summary>
  ''' <param name="Controls">LIsta objekata s provjerom (svojstvo Enabled mora biti postavljeno na true)</param>
  Public Function CheckRequired(ByVal ParamArray Controls() As Object) As Boolean
    ' An empty or missing list counts as valid.
    If Controls Is Nothing OrElse Controls.Length <= 0 Then
      Return True
    End If
    ' Late-bound: each item must expose Enabled, EditValue and Focus. Disabled items are skipped.
    ' The loop stops at the first enabled item whose value is Nothing, DBNull or only whitespace,
    ' focuses it, shows the message and returns False.
    Dim bRes As Boolean = False, ctl As Object = Nothing
    For Each ctl In Controls
      If ctl.Enabled Then
        If ctl.EditValue Is Nothing OrElse _
           TypeOf ctl.EditValue Is System.DBNull OrElse _
           Trim(DBNullStr(ctl.EditValue)) = "" Then
          bRes = True
        End If
      End If
      If bRes Then
        ctl.Focus()
        MsgBox("Potrebno je popuniti vrijednost polja.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, APP_NASLOV)
        Return False
      End If
    Next ctl
    Return True
  End Function

  Public Function GetOweClaimTable() As DataTable
    Dim OweClaimTable As New DataTable
    ' Columns added by name only are String-typed, so the ids are stored as text.
    OweClaimTable.Columns.Add("id")
    OweClaimTable.Columns.Add("name")
    AddDataRow(OweClaimTable, Nothing, "Undefined")
    AddDataRow(OweClaimTable, 0, "Dugovno")
    AddDataRow(OweClaimTable, 1, "Potražno")
    Return OweClaimTable
  End Function

  Public Function GetYesNoTable() As DataTable
    Dim OweClaimTable As New DataTable
    OweClaimTable.Columns.Add("id")
    OweClaimTable.Columns.Add("name")
    AddDataRow(OweClaimTable, "Y", "Da")
    AddDataRow(OweClaimTable, "N", "Ne")
    Return OweClaimTable
  End Function

  ''' <summary>
  ''' Funkcija koja kreira objekt iz proslijedjenog literala
  ''' </summary>
  ''' <param name="objectName">Naziv objekta sa ili bez namespace-a. Ukoliko namespace nije naveden koristit ce se entry assembly name.</param>
  ''' <returns>Instancu objeta</returns>
  Public Function CreateObjectInstance(ByVal objectName As String) As Object
    ' A name without any dot gets the entry assembly name prepended, so "Form1" becomes the
    ' assembly name plus ".Form1". A name with any dot is used as given. Errors are reported and
    ' Nothing is returned.
    Dim oObjekt As Object
    Try
      If objectName.LastIndexOf(".") = -1 Then
        objectName = System.Reflection.Assembly.GetEntryAssembly.GetName.Name & "." & objectName
      End If
      oObjekt = System.Reflection.Assembly.GetEntryAssembly.CreateInstance(objectName)
    Catch ex As Exception
      oObjekt = Nothing
      Message(ex, "")
    End Try
    Return oObjekt
  End Function

  ''' <summary>
  ''' Vraca vrijednost Enumeratora prema vrijednosti iz stringa
  ''' </summary>
  Public Function GetEnumValue(ByVal Enumerator As Type, ByVal StringValue As String) As Object
    ' The name is checked before Enum.Parse, so an unknown name returns Nothing instead of
    ' throwing. A numeric string, which Parse alone would accept, also returns Nothing.
    Dim bFound As Boolean = False, item As String
    For Each item In GetEnumNames(Enumerator)
      If item = StringValue Then
        bFound = True
        Exit For
      End If
    Next item
    If bFound Then
      Return [Enum].Parse(Enumerator, StringValue)
    End If
    Return Nothing
  End Function

  ''' <summary>
  ''' Vraca array naziva za prosljedjeni enumerator
  ''' </summary>
  ''' <param name="Enumerator">Tip enumeratora</param>
  Public Function GetEnumNames(ByVal Enumerator As Type) As String()
    Return [Enum].GetNames(Enumerator)
  End Function

  ''' <summary>
  ''' Funkcija koja vraca DataTable s nazivima printera sortiranima po nazivu. Tablica ima kolonu name.
  ''' </summary>
  ''' <returns>DataTable s nazivima printera instaliranima na racunalu</returns>
  Public Function GetPrintersList() As DataTable
    Dim tb As New DataTable("printers")
    tb.Columns.Add("name")
    ' The SortedList orders the printer names. Its keys become the rows of the table.
    Dim sl As New SortedList, item As String, key As String
    For Each item In System.Drawing.Printing.PrinterSettings.InstalledPrinters
      sl.Add(item, item)
    Next item
    For Each key In sl.Keys
      AddDataRow(tb, key)
    Next key
    Return tb
  End Function

  ''' <summary>
  ''' Blank lines are dropped and the remaining lines are joined with no separator, so line breaks
  ''' are lost. Any failure is written to the console and returns Nothing.
  ''' </summary>
  Public Function ReadFileFromWeb(ByVal FileName As String) As String
    Try
      Using wc As New WebClient
        Dim fReturn As System.IO.Stream, row As String
        wc.Headers.Add("user-agent", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR 1.0.3705;)")
        fReturn = wc.OpenRead("http://interest.example/" & FileName)
        Using sr As New IO.StreamReader(fReturn)
          Dim text As String = ""
          row = sr.ReadLine()
          While Not row Is Nothing
            If Not row.Trim.Equals("") Then
              text += row
            End If
            row = sr.ReadLine()
          End While
          fReturn.Close()
          Return text
        End Using
      End Using
    Catch ex As Net.HttpListenerException
      Console.WriteLine("Error accessing site " & ex.Message)
      Return Nothing
    Catch ex2 As Exception
      Console.WriteLine("Error accessing site " & ex2.Message)
      Return Nothing
    End Try
  End Function


End Module
