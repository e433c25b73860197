' Prints records through user-defined templates, and prints data grids. Print picks one of two
' template formats: version 0 is a text pattern file drawn by Form and Document_PrintPage, and
' version 1 is an XML page drawn by the printable element tree. All settings live in Shared
' fields, so one job runs at a time, and Print must create the resolvers before anything resolves
' text. A loop hands work to a PrintPage handler through Data or PrintingItem, then waits until
' the handler sets the field back to Nothing. DataGrid prints a DataGridView across as many pages
' as needed, with its own handlers and state.
Imports Ralvaro.Model
Imports System.Text.RegularExpressions
Imports Ralvaro.Platform.Text
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Text.Resolve
Imports Ralvaro.Platform.Text.Resolve.Values
Imports Ralvaro.Platform.Models

Namespace Platform.Drawing.Legacy
    ''' <summary>
    ''' Uživatelský tisk.
    ''' </summary>
    ''' <remarks></remarks>
    Partial Friend Class LegacyPrintController

#Region "Shared"
        ''' <summary>
        ''' Items for the page the pattern printer is drawing. Form fills it, and Document_PrintPage
        ''' reads it and sets it to Nothing, which tells Form the page is done.
        ''' </summary>
        Private Shared Data As List(Of IExportable)
        ''' <summary>
        ''' Pattern text of the current version 0 template; Form cuts the general block off it.
        ''' </summary>
        Private Shared Template As String
        Private Shared _Background As Bitmap
        ''' <summary>
        ''' WithEvents lets Document_PrintPage handle the page event of whichever document is
        ''' assigned here.
        ''' </summary>
        Private Shared WithEvents FormDocument As Printing.PrintDocument
        ''' <summary>
        ''' Layout settings from the general block. GetFormParameters fills them, and
        ''' InitializeVariables gives their defaults.
        ''' </summary>
        Private Shared _GeneralFont As String
        Private Shared _GeneralLeft As Integer
        Private Shared _GeneralSize As Integer
        Private Shared _GeneralTop As Integer
        Private Shared _ItemsX As Integer
        Private Shared _ItemsY As Integer
        Private Shared _NextX As Integer
        Private Shared _NextY As Integer
        Private Shared _PaperHeight As Integer
        Private Shared _PaperWidth As Integer
        Private Shared _Vertical As Boolean
        Private Shared _PrintFrom As Integer
        Private Shared _PaperSourceKind As Integer
        Private Shared Database As Model.Context

        'Faktury
        Private Shared PageNode As System.Xml.XmlNode
        ''' <summary>
        ''' Created by Print with this run's date parameters; every text and collection resolution
        ''' in the printer goes through them.
        ''' </summary>
        Private Shared TextResolver As TextResolver
        Private Shared CollectionResolver As CollectionResolver

        ''' <summary>
        ''' Object printed by the XML template. XmlForm sets it before each print and
        ''' InvoiceDocument_PrintPage clears it; the printable elements read it while building and
        ''' drawing the page.
        ''' </summary>
        Private Shared PrintingItem As IExportable = Nothing

#End Region

        ''' <summary>
        ''' No instances are made; all members are shared.
        ''' </summary>
        Private Sub New()

        End Sub

#Region "Verejna rozhrani"

        ''' <summary>
        ''' Vytiskne položku
        ''' </summary>
        ''' <param name="Item">Objekt</param>
        ''' <param name="Template">Šablona</param>
        ''' <remarks></remarks>
        Public Shared Sub Print(Item As IExportable, Template As DocumentTemplate, Database As Model.Context)
            ' A single item is printed as a one-element list.
            Print(New List(Of IExportable) From {Item}, Template, Database)
        End Sub

        ''' <summary>
        ''' Vytiskne položky
        ''' </summary>
        ''' <param name="Items">Objekty</param>
        ''' <param name="Template">Šablona</param>
        ''' <remarks></remarks>
        Public Shared Sub Print(Items As IEnumerable(Of IExportable), Template As DocumentTemplate, Database As Model.Context)

            ' Stores the context for shared use, asks for a date range when the template needs
            ' one, builds the resolvers with those parameters and passes the items to the printer
            ' chosen by template version.
            LegacyPrintController.Database = Database
            Dim Parameters As New Dictionary(Of String, IValue)
            Dim FormDialog As Forms.DateRangeSelectForm

            If Template.HasDateRange Then

                ' The range defaults to the whole previous month: from the first day of last month
                ' to the day before the first of this month. Cancelling the dialog ends the call
                ' without printing.
                FormDialog = New Forms.DateRangeSelectForm With {.ViewModel = New ViewModels.DateRangeViewModel With {.FromDate = New Date(Date.Today.Year, Date.Today.Month, 1).AddMonths(-1), .ToDate = New Date(Date.Today.Year, Date.Today.Month, 1).AddDays(-1)}}

                If FormDialog.ShowDialog = DialogResult.OK Then

                    ' The keys fromDate and toDate are how template expressions and
                    ' GetProductReport reach the chosen dates.
                    Parameters.Add("fromDate", New DateValue(FormDialog.ViewModel.FromDate))
                    Parameters.Add("toDate", New DateValue(FormDialog.ViewModel.ToDate))

                    TextResolver = New TextResolver(Database, Parameters)
                    CollectionResolver = New CollectionResolver(Database, Parameters)

                Else
                    Exit Sub
                End If

            Else

                ' Without a date range, the resolvers get an empty parameter set.
                TextResolver = New TextResolver(Database, Parameters)
                CollectionResolver = New CollectionResolver(Database, Parameters)

            End If

            ' For the template with this exact title, the items are replaced by one report model,
            ' so the template prints the report whatever was selected.
            If Template.Title = "Skladové pohyby" Then

                Items = New List(Of IExportable) From {GetProductReport(Parameters, Database)}

            End If

            ' Version 0 is the text pattern format and 1 the XML format; any other version prints
            ' nothing.
            Select Case Template.Version
                Case 0
                    Form(Items, Template)
                Case 1
                    XmlForm(Items, Template.Scope, Template)
                Case Else

            End Select

        End Sub

        ''' <summary>
        ''' Runs the stored procedure for the chosen range, then fills in each entry's product and
        ''' its quantity and value at both dates. It reads both date parameters, so it only works
        ''' after a date range was chosen.
        ''' </summary>
        Private Shared Function GetProductReport(Parameters As Dictionary(Of String, IValue), DB As Global.Ralvaro.Platform.Database.Context) As ProductReportModel

            Dim FromDateParameter = New MySql.Data.MySqlClient.MySqlParameter("@FromDate", CType(Parameters("fromDate"), DateValue).Value)
            Dim ToDateParameter = New MySql.Data.MySqlClient.MySqlParameter("@ToDate", CType(Parameters("toDate"), DateValue).Value)

            Dim Result As List(Of ProductReportEntryModel) = DB.Database.SqlQuery(Of ProductReportEntryModel)("CALL proc_get_product_report(@FromDate, @ToDate)", FromDateParameter, ToDateParameter).ToList

            For Each Entry In Result

                ' The product is loaded by the entry's Id. The four values reuse template
                ' expressions with @fromDate and @toDate, which the resolver takes from the
                ' parameters set in Print.
                Entry.Product = DB.Product.Find(Entry.Id)
                Entry.QuantityStart = TextResolver.Resolve("[quantity(@fromDate)]", Entry.Product)
                Entry.QuantityEnd = TextResolver.Resolve("[quantity(@toDate)]", Entry.Product)
                Entry.ValueStart = TextResolver.Resolve("[value(@fromDate)]", Entry.Product)
                Entry.ValueEnd = TextResolver.Resolve("[value(@toDate)]", Entry.Product)

            Next


            Return New ProductReportModel With {.Entries = Result}

        End Function

#End Region

#Region "Formulare"

#Region "Pomocne vlastnosti"

#Region "Pozadi"

        ''' <summary>
        ''' Pozadi
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property Background As Bitmap
            Set(value As Bitmap)
                _Background = value
            End Set
            Get
                Return _Background
            End Get
        End Property

#End Region

#Region "Vlastnosti generovaneho pisma"

#Region "Font"

        ''' <summary>
        ''' Font použitý pro tisknutý text.
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property GeneralFont As String
            Set(value As String)
                _GeneralFont = value
            End Set
            Get
                Return _GeneralFont
            End Get
        End Property

#End Region

#Region "Left"

        ''' <summary>
        ''' Odsazení textu zleva/pozdizi
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property GeneralLeft As Integer
            Set(value As Integer)
                _GeneralLeft = value
            End Set
            Get
                Return _GeneralLeft
            End Get
        End Property

#End Region

#Region "Size"

        ''' <summary>
        ''' Velikost použitého písma
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property GeneralSize As Integer
            Set(value As Integer)
                _GeneralSize = value
            End Set
            Get
                Return _GeneralSize
            End Get
        End Property

#End Region

#Region "Top"

        ''' <summary>
        ''' Odsazení textu shora/pozdizi
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property GeneralTop As Integer
            Set(value As Integer)
                _GeneralTop = value
            End Set
            Get
                Return _GeneralTop
            End Get
        End Property

#End Region

#End Region

#Region "Položky"

#Region "ItemsX"

        ''' <summary>
        ''' Počet položek seznamu v jednom řádku
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property ItemsX As Integer
            Set(value As Integer)
                _ItemsX = value
            End Set
            Get
                Return _ItemsX
            End Get
        End Property

#End Region

#Region "ItemsY"

        ''' <summary>
        ''' Počet položek seznamu ve sloupci
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property ItemsY As Integer
            Set(value As Integer)
                _ItemsY = value
            End Set
            Get
                Return _ItemsY
            End Get
        End Property

#End Region

#Region "NextX"

        ''' <summary>
        ''' Vzdálenost další položky v řádku
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property NextX As Integer
            Set(value As Integer)
                _NextX = value
            End Set
            Get
                Return _NextX
            End Get
        End Property

#End Region

#Region "NextY"

        ''' <summary>
        ''' Vzdálenost další položky ve sloupci
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property NextY As Integer
            Set(value As Integer)
                _NextY = value
            End Set
            Get
                Return _NextY
            End Get
        End Property

#End Region

#End Region

#Region "Velikost "

#Region "Height"

        ''' <summary>
        ''' Tisková oblast - výška
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property PaperHeight As Integer
            Set(value As Integer)
                _PaperHeight = value
            End Set
            Get
                Return _PaperHeight
            End Get
        End Property

#End Region


#Region "Width"

        ''' <summary>
        ''' Tisková oblast - šířka
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property PaperWidth As Integer
            Set(value As Integer)
                _PaperWidth = value
            End Set
            Get
                Return _PaperWidth
            End Get
        End Property

#End Region

#End Region

#Region "Vertical"

        ''' <summary>
        ''' Výtisk na výšku/šířku
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property Vertical As Boolean
            Set(value As Boolean)
                _Vertical = value
            End Set
            Get
                Return _Vertical
            End Get
        End Property

#End Region

#Region "PrintFrom"

        ''' <summary>
        ''' Pozice, od které se tiskne
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property PrintFrom As Integer
            Set(value As Integer)
                _PrintFrom = value
            End Set
            Get
                Return _PrintFrom
            End Get
        End Property

#End Region

#Region "PaperSourceKind"

        ''' <summary>
        ''' Zdroj/zásobník papíru, použito na tiskárně Develop
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Property PaperSourceKind As Integer
            Set(value As Integer)
                _PaperSourceKind = value
            End Set
            Get
                Return _PaperSourceKind
            End Get
        End Property

#End Region

#End Region

#Region "Funkce"

#Region "Document_PrintPage"

        ''' <summary>
        ''' Pročistí data o aktuální tisk.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Shared Sub Document_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles FormDocument.PrintPage
            ' Draws one page of the pattern template for the items in Data. Blocks marked single
            ' print once per page; all others print once per item, moved to that item's slot in
            ' the ItemsX by ItemsY grid. HasMorePages is not set, so each FormDocument.Print call
            ' gives one page.
            PrintGraphics.Prepare(e.Graphics)

            If Vertical Then
                ' In vertical mode the drawing is rotated 90 degrees and shifted by the paper
                ' width, so a template point (x, y) lands at (PaperWidth - y, x). Example: with
                ' PaperWidth 800, (100, 20) is drawn at (780, 100).
                e.Graphics.TranslateTransform(PaperWidth, 0)
                e.Graphics.RotateTransform(90.0F)
            End If

            If Background IsNot Nothing Then

                ' The background is drawn first, at the origin and at its own resolution, under
                ' everything else.
                e.Graphics.DrawImage(Background, New System.Drawing.Point(0, 0))

            End If


            Dim PatternSingle As New List(Of String)
            Dim PatternMulti As New List(Of String)

            ' A block starts with a bracketed header and ends at the first blank line (two CRLFs);
            ' Singleline lets it span several lines. Text after the last blank line does not form
            ' a block.
            For Each MCode As Match In Regex.Matches(Template, "\[.+?\].+?\r\n\r\n", RegexOptions.Singleline)

                If Regex.Match(MCode.Value, "single *= *true").Success Then
                    PatternSingle.Add(MCode.Value)
                Else
                    PatternMulti.Add(MCode.Value)
                End If

            Next


            'Tiskni vse vzdy
            For Each Item As String In PatternSingle

                ' Single blocks get the general margins as negative offsets. These cancel the
                ' GeneralTop and GeneralLeft that PrintPattern adds, so the blocks are placed from
                ' the page origin. They are resolved against the first item in Data.
                PrintPattern(e, Item, 0, GeneralTop * -1, GeneralLeft * -1)

            Next

            For PrintItemsCount = 0 To Data.Count - 1

                For Each Item As String In PatternMulti

                    ' The slot is the item index plus PrintFrom. Integer division by ItemsX gives
                    ' the slot's row, and the remainder gives its column. Example: ItemsX 3, NextX
                    ' 200, NextY 100, PrintFrom 2 and item 2 give slot 4, which is row 1, column
                    ' 1, so the offsets are 100 down and 200 across.
                    Dim OffsetTop As Integer = (((PrintItemsCount + PrintFrom) \ ItemsX) * NextY)
                    Dim OffsetLeft As Integer = (((PrintItemsCount + PrintFrom) Mod ItemsX) * NextX)

                    PrintPattern(e, Item, PrintItemsCount, OffsetTop, OffsetLeft)

                Next

            Next

            ' Clearing Data lets Form fill and print the next page.
            Data = Nothing

        End Sub

#End Region

#Region "SetPaperSize"

        ''' <summary>
        ''' Nastaví velikost papíru z šablony
        ''' </summary>
        ''' <param name="PageSetting"></param>
        ''' <remarks>Osloveno!</remarks>
        Private Shared Sub SetPaperSize(PageSetting As Printing.PageSettings)
            ' A custom size is set when either dimension came from the template. The values are in
            ' hundredths of an inch, as PaperSize expects.
            If PaperWidth <> 0 Or PaperHeight <> 0 Then
                PageSetting.PaperSize = New Printing.PaperSize("Custom", PaperWidth, PaperHeight)
            End If
        End Sub

#End Region

#Region "SetPaperSource"

        ''' <summary>
        ''' Nastaví zdroj papíru z šablony
        ''' </summary>
        ''' <param name="PageSetting"></param>
        ''' <remarks>Osloveno!</remarks>
        Private Shared Sub SetPaperSource(PageSetting As Printing.PageSettings)
            ' -1 is the reset value from InitializeVariables and keeps the printer's own paper
            ' source; any other number is used as the raw tray kind.
            If PaperSourceKind <> -1 Then
                PageSetting.PaperSource = New Printing.PaperSource
                PageSetting.PaperSource.RawKind = PaperSourceKind
            End If
        End Sub

#End Region

#Region "PrintPattern"

        ''' <summary>
        ''' Náhrada za tisk z C++
        ''' </summary>
        ''' <param name="e">Argument kreslení</param>
        ''' <param name="Item">Šablona</param>
        ''' <param name="ItemCount">Index v tisknutých položkách</param>
        ''' <param name="OffsetTop">Posunutí shora</param>
        ''' <param name="OffsetLeft">Posunutí zleva</param>
        ''' <remarks></remarks>
        Private Shared Sub PrintPattern(e As System.Drawing.Printing.PrintPageEventArgs, Item As String, Optional ItemCount As Integer = 0, Optional OffsetTop As Integer = 0, Optional OffsetLeft As Integer = 0)
            ' Draws one block. The bracket content is split into words: counter gives the 1-based
            ' item number, text takes the block's value= line, and any other word is resolved as
            ' [word] against Data(ItemCount). The results are joined with spaces and trimmed, then
            ' option lines in the block adjust font, position and text before drawing.
            Dim m As Match = Regex.Match(Item, "\[.+\]")
            m = Regex.Match(m.Value, "[^\[\]]+")
            Dim Text As String = ""

            Using New RalvaroContext()

                For Each mCode As Match In Regex.Matches(m.Value, "\w+")

                    Select Case mCode.Value.ToLower
                        Case "counter"
                            Text &= ItemCount + 1 & " "

                        Case "text"
                            m = Regex.Match(Item, "value=.+")
                            If m.Success Then
                                ' The text replaces whatever was built so far. The match stops
                                ' before the line feed but keeps the carriage return, which the
                                ' Trim below removes.
                                Text = m.Value.Substring(6)
                            End If

                        Case Else
                            ' Example: header [counter name] for the third item gives 3 and a
                            ' space, then the resolved name and a space, trimmed afterwards.
                            Text &= TextResolver.Resolve(String.Format("[{0}]", mCode.Value), Data(ItemCount)) & " "


                    End Select

                Next

                Text = Text.Trim

            End Using

            ' The defaults come from the general block; each option below overrides one of them
            ' for this block only.
            Dim TextBrush As Brush = Brushes.Black
            Dim Font As String = GeneralFont
            Dim Size As Integer = GeneralSize
            Dim Left As Integer = GeneralLeft
            Dim Top As Integer = GeneralTop
            Dim FontStyle As FontStyle = FontStyle.Regular
            Dim Prefix As String = ""
            Dim Sufix As String = ""
            Dim MaxWidth As Integer = PaperWidth

            ' A left option is added to the general left margin and narrows the maximum width to
            ' the rest of the paper; maxwidth is read afterwards and overrides that width.
            m = Regex.Match(Item, "left=[0-9]+")
            If m.Success Then
                Left += CInt(Regex.Match(m.Value, "[0-9]+").Value)
                MaxWidth = PaperWidth - Left
            End If

            m = Regex.Match(Item, "maxwidth=[0-9]+")
            If m.Success Then
                MaxWidth = Regex.Match(m.Value, "[0-9]+").Value
            End If

            ' A top option is added to the general top margin.
            m = Regex.Match(Item, "top=[0-9]+")
            If m.Success Then
                Top += CInt(Regex.Match(m.Value, "[0-9]+").Value)
            End If

            ' Font, prefix and sufix take the rest of their option line after the equals sign.
            m = Regex.Match(Item, "font=.+")
            If m.Success Then
                Font = m.Value.Substring(5)
            End If

            m = Regex.Match(Item, "size=[0-9]+")
            If m.Success Then
                Size = Regex.Match(m.Value, "[0-9]+").Value
            End If

            m = Regex.Match(Item, "bold=true")
            If m.Success Then
                FontStyle = FontStyle.Bold
            End If

            ' Groups characters by inserting a space after every SpaceNumber characters, then
            ' trims the trailing space. Example: 123456789 with spaces=3 becomes 123 456 789.
            m = Regex.Match(Item, "spaces=[0-9]+")
            If m.Success Then

                Dim SpaceNumber As Integer = Regex.Match(m.Value, "[0-9]+").Value

                Dim UnspacedText As String = Text
                Text = ""

                For i As Integer = 0 To UnspacedText.Length - 1

                    Text &= UnspacedText(i)

                    If (i + 1) Mod SpaceNumber = 0 Then
                        Text &= " "
                    End If

                Next

                Text = Text.Trim

            End If

            m = Regex.Match(Item, "prefix=.+")
            If m.Success Then
                Prefix = m.Value.Substring(7)
            End If

            m = Regex.Match(Item, "sufix=.+")
            If m.Success Then
                Sufix = m.Value.Substring(6)
            End If

            ' Uppercase and nodot act on the grouped text; nodot removes every comma and period.
            m = Regex.Match(Item, "uppercase=true")
            If m.Success Then
                Text = Text.ToUpper
            End If

            m = Regex.Match(Item, "nodot=true")
            If m.Success Then
                Text = Text.Replace(",", "").Replace(".", "")
            End If

            ' notif skips the whole block when the final text, after grouping and nodot, equals
            ' the given value. Prefix and suffix are not part of the comparison.
            m = Regex.Match(Item, "notif=.+")
            If m.Success Then

                If Text = m.Value.Substring(6).Trim Then
                    Exit Sub
                End If

            End If

            ' The block's position plus the slot offset passed by the caller.
            Dim LineY As Integer = Top + OffsetTop
            Dim LineX As Integer = Left + OffsetLeft

            Dim LineWidth As Integer = MaxWidth
            ' For an item block, the drawing box reaches from its top down to the paper's bottom
            ' edge: the paper height minus the block's top and minus the offset of the item's grid
            ' row.
            Dim LineHeight As Integer = PaperHeight - Top - (((ItemCount + PrintFrom) \ ItemsX) * NextY)

            ' The font is created once per block and disposed when drawing ends.
            Using DrawFont As New System.Drawing.Font(Font, Size, FontStyle)
            m = Regex.Match(Item, "dispersion=[0-9]+(\.[0-9]+)?")
            If m.Success Then

                ' Dispersion draws each character separately at a fixed step. The dot is swapped
                ' for a comma before the implicit conversion to Double, which parses with the
                ' current culture.
                Dim DispersionY As Double = Regex.Match(m.Value, "[0-9]+(\.[0-9]+)?").Value.Replace(".", ",")

                For i As Integer = 0 To Text.Length - 1
                    m = Regex.Match(Item, "righttoleft=true")
                    If m.Success Then

                        ' Right to left draws the characters from the last one backwards, each a
                        ' step further left, so the last character sits at LineX. Example: AB with
                        ' step 10 at LineX 100 puts B at 100 and A at 90. Prefix and suffix are
                        ' drawn around every single character.
                        e.Graphics.DrawString(Prefix & Text(Text.Length - 1 - i) & Sufix, DrawFont, TextBrush, LineX - (i * DispersionY), LineY)

                    Else

                        e.Graphics.DrawString(Prefix & Text(i) & Sufix, DrawFont, TextBrush, LineX + (i * DispersionY), LineY)

                    End If
                Next


                ' Leaving here still disposes the font through Using.
                Exit Sub
            Else

                ' Without dispersion, the whole text with prefix and suffix is drawn into one box
                ' and wraps within its width.
                Dim Rect As New System.Drawing.Rectangle(LineX, LineY, LineWidth, LineHeight)
                Dim txt As String = Prefix & Text & Sufix

                'Rozhodne o zarovnani
                m = Regex.Match(Item, "righttoleft=true")
                If m.Success Then

                    Dim format As New StringFormat
                    ' Alignment is the horizontal alignment, so Far puts the text at the right edge
                    ' of the rectangle. The vertical alignment stays Near.
                    format.Alignment = StringAlignment.Far
                    e.Graphics.DrawString(txt, DrawFont, TextBrush, Rect, format)

                Else

                    e.Graphics.DrawString(txt, DrawFont, TextBrush, Rect)

                End If

            End If
            End Using

        End Sub

#End Region

#Region "Form"

        ''' <summary>
        ''' Vytiskne fromulář
        ''' </summary>
        ''' <param name="PrintItems">Položky k tisku</param>
        ''' <param name="Template">Šablona</param>
        ''' <remarks></remarks>
        Private Shared Sub Form(ByRef PrintItems As IEnumerable(Of IExportable), Template As DocumentTemplate)

            ' Sets up the document from the template, lets the user pick a printer, then prints
            ' the items page by page; each page holds up to ItemsX times ItemsY items.
            Dim PrintDialog As New PrintDialog()
            FormDocument = New Printing.PrintDocument

            LegacyPrintController.Template = Template.Content
            ' The shared settings are reset before the general block is parsed, so values from an
            ' earlier template do not carry over.
            InitializeVariables()

            If Template.BackgroundImage IsNot Nothing Then
                ' The image is copied into a new Bitmap so the stream can be closed. Its
                ' resolution is copied too, so the background keeps its physical size when drawn.
                Using MS As New IO.MemoryStream(Template.BackgroundImage)
                    Using Img As System.Drawing.Image = System.Drawing.Image.FromStream(MS)
                        Background = New Bitmap(Img)
                        Background.SetResolution(Img.HorizontalResolution, Img.VerticalResolution)
                    End Using
                End Using

            End If

            ' The general block holds page-wide settings and is cut from the template, so only
            ' drawable blocks remain. Without one, Index and Length are 0 and the whole template
            ' is kept.
            Dim GeneralInfo As Match = Regex.Match(LegacyPrintController.Template, "\[general\].+?\r\n\r\n", RegexOptions.Singleline)

            If GeneralInfo.Success Then

                GetFormParameters(GeneralInfo.Value)

            End If

            'vyrizne obecne
            LegacyPrintController.Template = LegacyPrintController.Template.Substring(GeneralInfo.Index + GeneralInfo.Length)

            ' The printer's default paper size is recorded before the template's size is applied,
            ' to tell later whether the user changed paper in the dialog.
            Dim DefaultPaperSize As New Size(FormDocument.DefaultPageSettings.PaperSize.Width, FormDocument.DefaultPageSettings.PaperSize.Height)

            'Nastaveni velikosti a zdroje papiru
            LegacyPrintController.SetPaperSize(FormDocument.DefaultPageSettings)
            LegacyPrintController.SetPaperSource(FormDocument.DefaultPageSettings)

            PrintDialog.Document = FormDocument

            If PrintDialog.ShowDialog = DialogResult.OK Then

                ' If the dialog left the paper equal to the original default, the template's
                ' custom size is applied again; a paper the user picked is kept.
                Dim newDefaultPaper As New Size(FormDocument.DefaultPageSettings.PaperSize.Width, FormDocument.DefaultPageSettings.PaperSize.Height)

                'Jestli byl zmenen default paper kvuli uzivatele, tak obnovim nastaveni
                If newDefaultPaper.Equals(DefaultPaperSize) Then
                    LegacyPrintController.SetPaperSize(FormDocument.DefaultPageSettings)
                End If

                ' The paper actually in use becomes the reference for rotation, maximum widths and
                ' box heights.
                PaperWidth = FormDocument.DefaultPageSettings.PaperSize.Width
                PaperHeight = FormDocument.DefaultPageSettings.PaperSize.Height

                ' The document name is the template title, plus the resolved Id when only one item
                ' is printed.
                FormDocument.DocumentName = Template.Title.Trim

                If PrintItems.Count = 1 Then
                    FormDocument.DocumentName &= " " & TextResolver.Resolve("[Id]", PrintItems.First)
                End If


                ' The first page starts at slot PrintFrom, so it holds fewer items; later pages
                ' start at slot 0. Example: 2 x 3 slots, PrintFrom 4 and ten items: page one
                ' prints items 0 and 1, page two items 2 to 7, and page three items 8 and 9.
                Dim PrintCountPerPage As Integer = ItemsX * ItemsY
                Dim LastItemIndex As Integer = PrintItems.Count - 1

                Dim PageItemIndex As Integer = 0
                Do While PageItemIndex <= LastItemIndex

                    ' Waits until the handler for the previous page has cleared Data.
                    Do While Data IsNot Nothing
                        Threading.Thread.Sleep(100)
                    Loop

                    Data = New List(Of IExportable)

                    For Index = PageItemIndex To Math.Min(PrintItems.Count, PageItemIndex + PrintCountPerPage - PrintFrom) - 1
                        Data.Add(PrintItems(Index))
                    Next

                    FormDocument.Print()
                    PageItemIndex += PrintCountPerPage - PrintFrom
                    PrintFrom = 0

                Loop

            Else
                ' After a cancel, Data is left empty, so no handler has anything to print.
                Data = Nothing

            End If

        End Sub

#End Region

#Region "InitializeVariables"

        ''' <summary>
        ''' Inicialializace promennych
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Sub InitializeVariables()

            'GENERAL
            GeneralFont = "arial"
            ' Defaults: one item per page at the origin, paper size from the printer, no rotation
            ' and no start offset. ItemsX must stay above 0, because the slot arithmetic divides
            ' by it.
            GeneralSize = 10
            GeneralLeft = 0
            GeneralTop = 0
            PaperWidth = 0
            PaperHeight = 0
            Background = Nothing
            ItemsX = 1
            NextX = 0
            ItemsY = 1
            NextY = 0
            Vertical = False
            PrintFrom = 0

            'PRINTER
            PaperSourceKind = -1

        End Sub

#End Region

#Region "GetFormParameters"

        ''' <summary>
        ''' Vyparsování a nástavení parametrů pro vytisknutí formuláře.
        ''' <paramref name="General">Zdrojový text.</paramref>
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Sub GetFormParameters(General As String)

            ' Reads page-wide settings from the general block with regex searches. Left and top
            ' may be negative; paper size and tray are non-negative numbers. The order matters,
            ' because the printfrom check needs ItemsX and ItemsY to be read first.
            Dim m As Match

            '--------------------------------------------Font------------------------------------
            m = Regex.Match(General, "font=.+")
            If m.Success Then
                GeneralFont = m.Value.Substring(5)
            End If
            '----------------------------------------------------------------------------------------

            '--------------------------------------------Size------------------------------------
            m = Regex.Match(General, "size=[0-9]+")
            If m.Success Then
                GeneralSize = Regex.Match(m.Value, "[0-9]+").Value
            End If
            '----------------------------------------------------------------------------------------


            '--------------------------------------------Left------------------------------------
            m = Regex.Match(General, "left=-?[0-9]+")
            If m.Success Then
                GeneralLeft = Regex.Match(m.Value, "-?[0-9]+").Value
            End If
            '----------------------------------------------------------------------------------------

            '--------------------------------------------Top------------------------------------
            m = Regex.Match(General, "top=-?[0-9]+")
            If m.Success Then
                GeneralTop = Regex.Match(m.Value, "-?[0-9]+").Value
            End If
            '----------------------------------------------------------------------------------------

            '--------------------------------------------Width------------------------------------
            m = Regex.Match(General, "width=[0-9]+")
            If m.Success Then
                PaperWidth = Regex.Match(m.Value, "[0-9]+").Value
            End If
            '----------------------------------------------------------------------------------------

            '--------------------------------------------Height------------------------------------
            m = Regex.Match(General, "height=[0-9]+")
            If m.Success Then
                PaperHeight = Regex.Match(m.Value, "[0-9]+").Value
            End If
            '----------------------------------------------------------------------------------------

            '--------------------------------------------Papersource------------------------------------
            m = Regex.Match(General, "papersource=[0-9]+")
            If m.Success Then
                PaperSourceKind = Regex.Match(m.Value, "[0-9]+").Value
            End If
            '----------------------------------------------------------------------------------------

            '--------------------------------------------ItemsY------------------------------------
            m = Regex.Match(General, "items_y=[0-9]+")
            If m.Success Then
                ' next_y is read only together with items_y and is ignored on its own; the same
                ' holds for next_x and items_x.
                ItemsY = Regex.Match(m.Value, "[0-9]+").Value

                m = Regex.Match(General, "next_y=[0-9]+")
                If m.Success Then
                    NextY = Regex.Match(m.Value, "[0-9]+").Value
                End If
            End If
            '----------------------------------------------------------------------------------------

            '--------------------------------------------ItemsX------------------------------------
            m = Regex.Match(General, "items_x=[0-9]+")
            If m.Success Then
                ItemsX = Regex.Match(m.Value, "[0-9]+").Value

                m = Regex.Match(General, "next_x=[0-9]+")
                If m.Success Then
                    NextX = Regex.Match(m.Value, "[0-9]+").Value
                End If
            End If
            '----------------------------------------------------------------------------------------

            '--------------------------------------------Vertical----------------------------------
            m = Regex.Match(General, "vertical=true")
            If m.Success Then
                Vertical = True
            End If
            '----------------------------------------------------------------------------------------

            '--------------------------------------------Printfrom------------------------------------
            m = Regex.Match(General, "printfrom=true")
            If m.Success Then

                ' Asks for a 1-based starting slot. A number from 1 to ItemsX times ItemsY becomes
                ' the 0-based PrintFrom, other numbers give 0, and non-numeric input leaves the
                ' reset value 0. Example: 2 x 3 slots and input 5 give PrintFrom 4.
                Dim Position As String = InputBox("Zadejte pozici, od které se má začít tisknout:", "Tisk", "1")

                If IsNumeric(Position) Then

                    If Position > 0 And Position <= (ItemsX * ItemsY) Then
                        PrintFrom = CInt(Position) - 1
                    Else
                        PrintFrom = 0
                    End If

                End If
            End If
            '----------------------------------------------------------------------------------------

        End Sub

#End Region

#End Region

#End Region

#Region "Faktury"

#Region "InvoiceDocument"

        ''' <summary>
        ''' Dokument faktury.
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared WithEvents InvoiceDocument As Printing.PrintDocument

#End Region

#Region "Funkce"

#Region "XmlForm"

        ''' <summary>
        ''' Vytiskne faktury z xml šablony.
        ''' </summary>
        ''' <param name="Items">Objekty k tisknutí.</param>
        ''' <param name="Scope">Rozsah šablony.</param>
        ''' <param name="Template">Šablóna k tisknutí</param>
        ''' <remarks></remarks>
        Private Shared Sub XmlForm(ByRef Items As IEnumerable(Of IExportable), Scope As String, Template As DocumentTemplate)

            ' Loads the XML template and checks that it is meant for this scope, then prints each
            ' item as its own print job after a single printer dialog.
            Dim PrintDialog As New PrintDialog()

            InvoiceDocument = New Printing.PrintDocument

            'Načtení faktury
            Dim XmlDocument As System.Xml.XmlDocument
            Try

                XmlDocument = New System.Xml.XmlDocument
                ' A template that is not well-formed XML is reported, and nothing prints.
                XmlDocument.LoadXml(Template.Content)

            Catch ex As Exception

                MessageBox.Show("Šablonu nelze načíst, chybný formát.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End Try

            'Hledaní první faktury
            Dim ScopeMatch As Boolean = False

            ' Only the first page element is used. Its scope attribute, with the name in lower
            ' case, must equal Scope exactly, or the template is rejected.
            Dim PageNodes = XmlDocument.GetElementsByTagName("page")

            If PageNodes.Count > 0 Then

                PageNode = PageNodes.Item(0)

                For Each Attribute As System.Xml.XmlAttribute In PageNode.Attributes
                    If Attribute.Name = "scope" And Attribute.Value = Scope Then
                        ScopeMatch = True
                    End If

                Next

            End If

            If Not ScopeMatch Then
                MessageBox.Show("Šablona neodpovídá tisknuté položce.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Copies and collation from the template are preset in the dialog, where the user may
            ' still change them.
            PrintDialog.PrinterSettings.Copies = Template.Copies
            PrintDialog.PrinterSettings.Collate = Template.Collated

            PrintDialog.Document = InvoiceDocument

            If PrintDialog.ShowDialog = DialogResult.OK Then

                ' The document takes the dialog's printer and its default page settings for every
                ' item.
                InvoiceDocument.PrinterSettings = PrintDialog.PrinterSettings
                InvoiceDocument.DefaultPageSettings = PrintDialog.PrinterSettings.DefaultPageSettings
                InvoiceDocument.DocumentName = GetDocumentName(Items, Template)

                For Each Item As IExportable In Items

                    ' Waits for the handler to clear PrintingItem from the previous item, then
                    ' sets the next item and prints it.
                    Do While PrintingItem IsNot Nothing

                        Threading.Thread.Sleep(100)

                    Loop

                    PrintingItem = Item
                    InvoiceDocument.Print()

                Next

            End If


        End Sub

#End Region

#Region "GetDocumentName"

        ''' <summary>
        ''' Vrací uživatelský název pro dokument tisku.
        ''' </summary>
        ''' <param name="Items">Objekty k tisknu.</param>
        ''' <param name="Template">Použitá šablona.</param>
        ''' <returns>Uživatelský název pro dokument tisku.</returns>
        ''' <remarks></remarks>
        Private Shared Function GetDocumentName(Items As IEnumerable(Of IExportable), Template As DocumentTemplate) As String

            ' An empty output title gives the template title, plus the item's Id when exactly one
            ' item is printed. Otherwise the output title is resolved against the first item.
            Dim Result As String = String.Empty

            If Template.OutputTitle = String.Empty Then

                Result = Template.Title.Trim

                If Items.Count = 1 Then

                    Result &= " " & Items.First.GetAttribute("Id")

                End If

            Else

                Result = TextResolver.Resolve(Template.OutputTitle, Items.First)

            End If

            Return Result

        End Function

#End Region

#Region "InvoiceDocument_PrintPage"

        ''' <summary>
        ''' Metoda vola tisk jedne faktury
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Shared Sub InvoiceDocument_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles InvoiceDocument.PrintPage
            ' A new page tree is built from the stored page node for every page, so text resolved
            ' during building uses the current PrintingItem and the expander shifts start fresh.
            ' Clearing PrintingItem lets XmlForm send the next item. HasMorePages is not set, so
            ' each item gets one page.
            PrintGraphics.Prepare(e.Graphics)
            Dim PagePrinter As New Page(PageNode)
            PagePrinter.Print(e)
            PrintingItem = Nothing
        End Sub

#End Region

#End Region

#End Region

#Region "Tabulky"


#Region "Document"

        ''' <summary>
        ''' Dokument pro vykresleni
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared WithEvents GridDocument As Printing.PrintDocument

#Region "Pomocné vlastnosti"

        Private Shared strFormat As StringFormat
        Private Shared arrColumnLefts As ArrayList
        Private Shared arrColumnWidths As ArrayList
        Private Shared iCellHeight As Integer
        Private Shared iTotalWidth As Integer
        Private Shared iRow As Integer
        Private Shared bFirstPage As Boolean
        Private Shared bNewPage As Boolean
        Private Shared iHeaderHeight As Integer

        Private Shared Title As String
        Private Shared MyDataGridView As DataGridView

#End Region

#End Region

        ''' <summary>
        ''' Vytiskne DataGridView
        ''' </summary>
        ''' <param name="DataGridView">DataGridView</param>
        ''' <param name="Title">Nazev</param>
        ''' <remarks></remarks>
        Public Shared Sub DataGrid(ByVal DataGridView As DataGridView, ByVal Title As String)

            ' Resets the shared grid state, then prints the grid on the chosen printer, landscape
            ' by default, through the BeginPrint and PrintPage handlers of GridDocument.
            LegacyPrintController.Title = Title
            MyDataGridView = DataGridView
            arrColumnLefts = New ArrayList()
            arrColumnWidths = New ArrayList()
            iCellHeight = 0
            iTotalWidth = 0
            iRow = 0
            bFirstPage = False
            bNewPage = False
            iHeaderHeight = 0
            ' A new document for each call; WithEvents attaches the handlers below to it.
            GridDocument = New Printing.PrintDocument()

            ' Open the print dialog
            Dim PrintDialog As New PrintDialog
            PrintDialog.Document = GridDocument
            PrintDialog.UseEXDialog = True

            ' Get permission from user and then print 
            GridDocument.DefaultPageSettings.Landscape = True
            If System.Windows.Forms.DialogResult.OK = PrintDialog.ShowDialog() Then
                GridDocument.PrinterSettings = PrintDialog.PrinterSettings
                GridDocument.DocumentName = "ralvaro_vypis"
                GridDocument.Print()
            End If

        End Sub

#Region "GridDocument_BeginPrint"
        Private Shared Sub GridDocument_BeginPrint(ByVal sender As System.Object, ByVal e As Printing.PrintEventArgs) Handles GridDocument.BeginPrint

            Try

                ' Clear the ArrayLists holding column Information
                ' each time printing starts
                strFormat = New StringFormat()
                ' Cell text starts at the left, is centred vertically, and is cut with an ellipsis
                ' when it does not fit.
                strFormat.Alignment = StringAlignment.Near
                strFormat.LineAlignment = StringAlignment.Center
                strFormat.Trimming = StringTrimming.EllipsisCharacter

                arrColumnLefts.Clear()
                arrColumnWidths.Clear()
                iCellHeight = 0
                iRow = 0
                ' Both flags set to True make the first page compute the column positions and draw
                ' the title and header.
                bFirstPage = True
                bNewPage = True

                ' Calculating Total Widths
                iTotalWidth = 0
                ' The total of the on-screen column widths is the basis for scaling the columns to
                ' the page width in PrintPage.
                For Each dgvColumn As DataGridViewColumn In MyDataGridView.Columns
                    iTotalWidth += dgvColumn.Width
                Next
            Catch exc As Exception
                MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
#End Region

#Region "GridDocument_PrintPage"
        Private Shared Sub GridDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles GridDocument.PrintPage
            ' Prints rows from iRow until the page is full. Column positions are computed on the
            ' first page and reused after that; every page starts with the title, the date and the
            ' header row.
            PrintGraphics.Prepare(e.Graphics)
            Try
                ' Set the left margin and the top margin of the printout.
                ' In this procedure, you determine whether more pages are 
                ' needed and you print the pages.
                Dim Left As Integer = e.MarginBounds.Left
                Dim Top As Integer = e.MarginBounds.Top
                ' Stays False unless a row does not fit; that row ends the page and asks for
                ' another.
                Dim bMorePagesToPrint As Boolean = False
                Dim iTempColWidth As Integer = 0

                ' For the first page to print, set the cell width and header height.
                If bFirstPage Then
                    For Each GridColumn As DataGridViewColumn In MyDataGridView.Columns
                        ' Each column keeps its share of the total grid width, scaled to the
                        ' margin width and rounded down. Example: widths 100 and 300 on an
                        ' 800-wide margin area become 200 and 600.
                        iTempColWidth = CInt(Math.Floor(CDbl(GridColumn.Width) * (CDbl(e.MarginBounds.Width) / CDbl(iTotalWidth))))
                        ' Overwritten for each column, so the header height in use is the last
                        ' column's measured height plus 11. The header cell's style: Mono leaves
                        ' the font and colour of a column's own InheritedStyle empty.
                        iHeaderHeight = CInt(Fix(e.Graphics.MeasureString(GridColumn.HeaderText, GridColumn.HeaderCell.InheritedStyle.Font, iTempColWidth).Height)) + 11

                        ' Save width and height of headers
                        arrColumnLefts.Add(Left)
                        arrColumnWidths.Add(iTempColWidth)
                        ' Columns are laid out left to right from the left margin, and the lists
                        ' keep these positions for all later pages.
                        Left += iTempColWidth
                    Next
                End If

                ' Loop over rows and print them
                Do While iRow <= MyDataGridView.Rows.Count - 1
                    ' iRow is shared, so it carries over from one page to the next.
                    Dim GridRow As DataGridViewRow = MyDataGridView.Rows(iRow)
                    ' Each printed row is 5 taller than the row on screen.
                    iCellHeight = GridRow.Height + 5
                    Dim iCount As Integer = 0

                    ' Check whether the current page settings allow more rows to print.
                    ' If the next row is the last on the page, 
                    ' this block will enable the more pages flag.
                    If Top + iCellHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then
                        ' The row that does not fit is not counted, so the next page begins with
                        ' it. bFirstPage becomes False, so the column widths are not recomputed.
                        bNewPage = True
                        ' Prepare next page printing
                        bFirstPage = False
                        bMorePagesToPrint = True
                        Exit Do
                    Else
                        If bNewPage Then
                            ' The title is drawn above the top margin, in the grid's font made
                            ' bold.
                            e.Graphics.DrawString(Title, New Font(MyDataGridView.Font, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top - e.Graphics.MeasureString(Title, New Font(MyDataGridView.Font, FontStyle.Bold), e.MarginBounds.Width).Height - 13)

                            ' Draw Date
                            Dim strDate As String = Date.Now.ToLongDateString() & " " & Date.Now.ToShortTimeString()

                            ' The date is right-aligned: it starts at the right margin minus its
                            ' measured width.
                            e.Graphics.DrawString(strDate, New Font(MyDataGridView.Font, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(strDate, New Font(MyDataGridView.Font, FontStyle.Bold), e.MarginBounds.Width).Width), e.MarginBounds.Top - e.Graphics.MeasureString("Customer Summary", New Font(New Font(MyDataGridView.Font, FontStyle.Bold), FontStyle.Bold), e.MarginBounds.Width).Height - 13)

                            ' Draw Columns
                            Top = e.MarginBounds.Top
                            For Each GridColumn As DataGridViewColumn In MyDataGridView.Columns
                                ' Header cells get a light grey fill, a black border and the
                                ' header text in the header cell's font and colour.
                                e.Graphics.FillRectangle(New SolidBrush(System.Drawing.Color.LightGray), New Rectangle(CInt(arrColumnLefts(iCount)), Top, CInt(arrColumnWidths(iCount)), iHeaderHeight))
                                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(CInt(arrColumnLefts(iCount)), Top, CInt(arrColumnWidths(iCount)), iHeaderHeight))
                                e.Graphics.DrawString(GridColumn.HeaderText, GridColumn.HeaderCell.InheritedStyle.Font, New SolidBrush(GridColumn.HeaderCell.InheritedStyle.ForeColor), New RectangleF(CInt(arrColumnLefts(iCount)), Top, CInt(arrColumnWidths(iCount)), iHeaderHeight), strFormat)
                                iCount += 1
                            Next
                            bNewPage = False

                            Top += iHeaderHeight
                        End If
                        iCount = 0

                        ' Draw Columns Contents
                        For Each Cel As DataGridViewCell In GridRow.Cells

                            ' An empty cell gets only its border.
                            If Cel.Value IsNot Nothing Then
                                ' Cell text uses the cell's inherited font and colour, and the
                                ' shared format for alignment and trimming.
                                e.Graphics.DrawString(Cel.Value.ToString(), Cel.InheritedStyle.Font, New SolidBrush(Cel.InheritedStyle.ForeColor), New RectangleF(CInt(arrColumnLefts(iCount)), Top, CInt(arrColumnWidths(iCount)), iCellHeight), strFormat)
                            End If

                            ' Drawing Cells Borders 
                            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(CInt(arrColumnLefts(iCount)), Top, CInt(arrColumnWidths(iCount)), iCellHeight))

                            iCount += 1
                        Next
                    End If

                    ' A row is counted only after it has been drawn, and the next row starts below
                    ' it.
                    iRow += 1
                    Top += iCellHeight
                Loop

                ' If more lines exist, print another page.
                If bMorePagesToPrint Then
                    ' HasMorePages makes the document raise PrintPage again, and printing
                    ' continues from iRow.
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                End If
            Catch exc As Exception
                ' Errors are shown to the user, and the page ends.
                MessageBox.Show(exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
#End Region

#End Region

    End Class
End Namespace
