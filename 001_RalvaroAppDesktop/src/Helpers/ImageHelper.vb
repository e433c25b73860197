' Manages a product's image gallery in a WinForms form. It imports files from disk into the
' product's ImageCollection, exports, drags, opens and deletes the selected images, and fills a
' ListView with square thumbnails. The ListView item text is the link back to the data: the
' selection-based methods map each selected item's Text to the ProductImage with the same Name, so
' image names are expected to be unique within a product. Thumbnails sit in a parallel ImageList
' whose positions match the items' image indexes, so LoadGallery rebuilds both together, and
' DeleteImages and UploadImages call it after changing the collection. Export and open paths
' report images without data by message box and skip them.
Imports System.Drawing.Imaging
Imports System.IO
Imports Ralvaro.Platform.Database
Imports Ralvaro.Model

Namespace Helpers
''' <summary>
''' Holds only shared members and no state; each call receives the controls, product and database
''' context it works on.
''' </summary>
Class ImageHelper
#Region " Constants "

    ''' <summary>
    ''' Maximální velikost zobrazených miniatur.
    ''' </summary>
    Const MaximalSize As Integer = 96

    ''' <summary>
    ''' Chybový text při pokusu o přepisování souborů.
    ''' </summary>
    Const ExistingFileWarning As String = "Soubor již existuje, přejete si jej nahradit?"

    ''' <summary>
    ''' Chybový text při mazání souborů.
    ''' </summary>
    Const DeleteFileWarning As String = "Přejete si vybrané obrázky smazat?"

#End Region

#Region " Methods "
    ''' <summary>
    ''' Imports the files at Paths into Product and returns the affected images in path order, or
    ''' Nothing if the user declines the overwrite. A file whose name already exists on the product,
    ''' compared case-insensitively, reuses that ProductImage, so its data is replaced instead of a
    ''' duplicate being added. One confirmation covers the whole batch. Example: the product has
    ''' a.jpg and the paths are C:\x\A.JPG and C:\x\b.png; the question is asked once, then a.jpg
    ''' gets the new bytes and b.png is created.
    ''' </summary>
    Public Shared Function AddImagesToProduct(Paths As String(), Product As Product, Database As Ralvaro.Platform.Database.Context) As List(Of ProductImage)
        Dim ProductImages As New List(Of ProductImage)

        ' Zkontrolujeme, zda se neopakují názvy obrázků.
        ' Vkládáme obrázky pouze z jedné složky, stejné jméno v ní znamená stejný obrázek.
        If IsFileExist(Product.ImageCollection.Select(Function(x) x.Name).ToList, Paths.ToList) = True Then
            If MessageBox.Show(ExistingFileWarning, "Varování", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
                Return Nothing
            End If
        End If

        For Each Path As String In Paths
            Dim FileName As String = System.IO.Path.GetFileName(Path)

            ' SingleOrDefault throws if the product already holds two names that differ only by
            ' case.
            Dim ProductImage As ProductImage = Product.ImageCollection.Where(Function(x) x.Name.ToLower = FileName.ToLower).SingleOrDefault
            If ProductImage Is Nothing Then
                ProductImage = Database.ProductImage.Create
                ProductImage.Name = FileName

                Product.ImageCollection.Add(ProductImage)
            End If

            ' Reads the whole file into memory; a missing or unreadable file throws here, after
            ' earlier files in the batch have already been added.
            Ralvaro.Platform.ImageHelper.SaveImage(ProductImage, File.ReadAllBytes(Path), Database)

            ProductImages.Add(ProductImage)
        Next

        Return ProductImages
    End Function 'AddImagesToProduct
    ''' <summary>
    ''' Returns the selected items' texts, which are image names, in the order of the selection
    ''' collection; an empty selection gives an empty list.
    ''' </summary>
    Public Shared Function GetSelectedImageFileNames(Items As ListView.SelectedListViewItemCollection) As List(Of String)
        Dim FileNames As New List(Of String)

        For Each item As ListViewItem In Items
            FileNames.Add(item.Text)
        Next

        Return FileNames
    End Function 'GetSelectedImageFileNames

    Public Shared Function GetSelectedProductImages(ListView As ListView, Images As List(Of ProductImage)) As List(Of ProductImage)
        Dim ProductImages As New List(Of ProductImage)

        For Each Item As ListViewItem In ListView.SelectedItems
            ' Single requires exactly one image with this exact, case-sensitive name; no match or
            ' a duplicated name throws.
            Dim ProductImage As ProductImage = Images.Where(Function(x) x.Name = Item.Text).Single

            ProductImages.Add(ProductImage)
        Next

        Return ProductImages
    End Function 'GetSelectedProductImages

    Public Shared Sub DeleteImages(ListView As ListView, ImageList As ImageList, Product As Product, Database As RalvaroContext)
        ' AndAlso keeps the confirmation from appearing when nothing is selected.
        If ListView.SelectedItems.Count > 0 AndAlso MessageBox.Show(DeleteFileWarning, "Potvrzení", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            For Each Item As ListViewItem In ListView.SelectedItems
                ' Names match case-sensitively here; an item with no matching image is passed
                ' over.
                Dim ProductImage As ProductImage = Product.ImageCollection.Where(Function(x) x.Name = Item.Text).SingleOrDefault
                If ProductImage IsNot Nothing Then
                    Product.ImageCollection.Remove(ProductImage)
                End If
            Next Item
            ' Rebuilds thumbnails and items from the remaining collection, which also removes the
            ' deleted rows from the ListView.
            LoadGallery(ListView, ImageList, Product)
        End If
    End Sub 'DeleteImages
    Public Shared Sub DownloadImages(ListView As ListView, Product As Product, Database As RalvaroContext)
        Dim FolderBrowserDialog As New FolderBrowserDialog With {
            .SelectedPath = My.Settings.frmProductImagePath,
            .Description = "Vyberte složku pro uložení vybraných obrázků."
        }

        ' When the dialog is cancelled, nothing is written and the remembered folder stays
        ' unchanged.
        If FolderBrowserDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Dim ToDownloadImages As List(Of ProductImage) = GetSelectedProductImages(ListView, Product)

            Dim FileNames As List(Of String) = ToDownloadImages.Select(Function(x) x.Name).ToList

            ' OrElse short-circuits, so the overwrite question appears only when at least one
            ' target file already exists, and declining it skips the whole export.
            If IsFileExist(FolderBrowserDialog.SelectedPath, FileNames) = False OrElse MessageBox.Show(ExistingFileWarning, "Varování", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                For Each Image As ProductImage In ToDownloadImages
                    ' Images without data are left out, as in SaveTempImage.
                    If Image.Image IsNot Nothing Then
                        ' WriteAllBytes overwrites any existing file of the same name.
                        File.WriteAllBytes(FolderBrowserDialog.SelectedPath & "\" & Image.Name, Image.Image.Value)
                    Else
                        MessageBox.Show("Soubor " & Image.Name & " je poškozen a nelze uložit.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Next Image

                ' Remembered as the starting folder for the next upload or download dialog.
                My.Settings.frmProductImagePath = FolderBrowserDialog.SelectedPath
            End If
        End If
    End Sub 'DownloadImages
    Public Shared Sub DragImages(ListView As ListView, Product As Product, Database As Model.Context)
        Dim Images As List(Of ProductImage) = GetSelectedProductImages(ListView, Product)

        ' Vytvoříme složku, kam budou uloženy fyzické soubory drag and drop exportu
        Dim FileList As New Specialized.StringCollection
        ' Each image is first written to the temp folder, because a file drop list carries paths
        ' rather than bytes; images without data are left out of the list.
        For Each Image In Images
            Dim FileName As String = SaveTempImage(Image, Database)
            If FileName IsNot Nothing Then
                FileList.Add(FileName)
            End If
        Next Image

        Dim DataObject As New DataObject
        DataObject.SetFileDropList(FileList)

        ListView.DoDragDrop(DataObject, DragDropEffects.Move)
    End Sub 'DragImages
    Public Shared Sub LoadGallery(ListView As ListView, ImageList As ImageList, Product As Product)
        LoadGallery(ListView, ImageList, Product.ImageCollection.ToList)
    End Sub 'LoadGallery

    Public Shared Sub LoadGallery(ListView As ListView, ImageList As ImageList, Images As List(Of ProductImage))
        ' SuspendLayout and ResumeLayout bracket the refill, so the control does not lay itself
        ' out again for every added item.
        ListView.SuspendLayout()
        ' Both collections are cleared and refilled together, so the Index given to each ListView
        ' item is the position of its thumbnail in ImageList.
        ImageList.Images.Clear()
        ListView.Items.Clear()

        Dim Index As Integer = 0
        For Each Image In Images
            Dim Bitmap As Bitmap = GetMiniature(Image)

            ImageList.Images.Add(Bitmap)
            ' Image.Name becomes the item text that the selection methods later use to find the
            ' ProductImage again.
            ListView.Items.Add(Image.Name, Index)

            Index += 1
        Next Image

        ListView.ResumeLayout()
    End Sub 'LoadGallery

    Public Shared Sub ShowImage(ListView As ListView, ImageCollection As IEnumerable(Of ProductImage), Database As Model.Context)
        ' Acts only when exactly one item is selected; zero or several selections do nothing.
        If ListView.SelectedItems.Count = 1 Then
            ' Vytáhneme nejprve simple objekt z databáze.
            Dim DbImage As ProductImage = ImageCollection.Where(Function(x) x.Name = ListView.SelectedItems(0).Text).SingleOrDefault
            If DbImage IsNot Nothing Then
                ' Uložíme obrázek do dočasné složky.
                Dim File As String = SaveTempImage(DbImage, Database)
                ' Process.Start with a file path lets the system open the file with the
                ' application associated with its extension.
                If File IsNot Nothing Then
                    ' Spustíme systém.
                    Process.Start(File)
                End If
            End If
        End If
    End Sub 'ShowImage


    Public Shared Sub UploadImages(ListView As ListView, ImageList As ImageList, Product As Ralvaro.Platform.Database.Product, Database As Model.Context)
        Dim OpenFileDialog As New OpenFileDialog() With {
            .Multiselect = True,
            .Filter = GetImageFilter(),
            .InitialDirectory = My.Settings.frmProductImagePath
        }

        If OpenFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Přidáme obrázky k produktu.
            Dim ProductImages As List(Of ProductImage) = AddImagesToProduct(OpenFileDialog.FileNames, Product, Database)

            ' Načteme obsah galerie.
            If ProductImages IsNot Nothing Then
                ' AddImagesToProduct returns Nothing when the overwrite was declined, so in that
                ' case the gallery is left as it was.
                LoadGallery(ListView, ImageList, Product)
            End If

            ' FileName is the first selected file; its folder becomes the next dialog's starting
            ' folder, even when the import was declined.
            My.Settings.frmProductImagePath = System.IO.Path.GetDirectoryName(OpenFileDialog.FileName)
        End If
    End Sub 'UploadImages


#Region " Helper Methods "

    ''' <summary>
    ''' Uloží obrázek do dočasné složky a vrátí cestu k němu.
    ''' </summary>
    Private Shared Function SaveTempImage(ProductImage As ProductImage, Database As Model.Context) As String
        ' Připravíme adresář pro uložení souboru.
        Dim TmpFolder As String = Setting.GetAppDataPath & "tmp\"
        ' The tmp subfolder is created on first use; the file is named after the image, so a later
        ' call for the same name overwrites the earlier temp file.
        If IO.Directory.Exists(TmpFolder) = False Then
            IO.Directory.CreateDirectory(TmpFolder)
        End If

        ' Připravíme název souboru.
        Dim File As String = TmpFolder & ProductImage.Name

        ' Natáhneme obrázek.
        If ProductImage.Image IsNot Nothing Then
            ' Zapíšeme obrázek na disk.
            IO.File.WriteAllBytes(File, ProductImage.Image.Value)

            Return File
        Else
            ' Callers check for Nothing and so do not report the missing data a second time.
            MessageBox.Show("Soubor je poškozen a nelze otevřít.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return Nothing
        End If
    End Function 'SaveTempImage

    Private Shared Function GetSelectedProductImages(ListView As ListView, Product As Product) As List(Of ProductImage)
        Return GetSelectedProductImages(ListView, Product.ImageCollection.ToList)
    End Function 'GetSelectedProductImages

    ''' <summary>
    ''' Builds an OpenFileDialog filter made of description|pattern pairs: first a combined entry
    ''' with every encoder's extensions, then one entry per encoder, then all files. Each
    ''' FilenameExtension is already a semicolon list such as *.BMP;*.DIB;*.RLE, so joining them
    ''' with ';' yields one combined pattern.
    ''' </summary>
    Private Shared Function GetImageFilter() As String
        Dim Codecs As ImageCodecInfo() = ImageCodecInfo.GetImageEncoders()

        ' Zformátujeme seznam kodeků do podoby vstupní pro dialog.
        Dim CodecDescriptions As String = String.Join("|", (From codec As ImageCodecInfo In Codecs
            Select String.Format("Soubory {0} ({1})|{1}",
            codec.FormatDescription,
            codec.FilenameExtension)
            ).ToArray)

        ' {1} is the joined pattern, used both in the label and as the filter; {0} holds the
        ' per-codec pairs.
        Return String.Format("Všechny soubory obrázků ({1})|{1}|{0}|Všechny soubory|*", CodecDescriptions,
            String.Join(";", (From codec As ImageCodecInfo In Codecs
            Select codec.FilenameExtension).ToArray))
    End Function 'GetImageFilter

    ''' <summary>
    ''' Nová metoda vytvoření miniatury obrázku.
    ''' </summary>
    Private Shared Function GetMiniature(Image As System.Drawing.Image) As Bitmap
        ' Optimální velikosti musíme aproximovat.
        Dim OriginalImageRatio As Double = Image.Width / Image.Height
        Dim Width As Integer
        Dim Height As Integer

        ' Scales the longer side to MaximalSize and the other side by the aspect ratio, then
        ' centres the result. Example: 300x200 gives a ratio of 1.5, Width 96, Height 64 and
        ' paddings 0 and 16; 200x300 gives Width 64, Height 96 and paddings 16 and 0.
        If Image.Width >= Image.Height Then
            Width = MaximalSize
            Height = Width / OriginalImageRatio
        Else
            Height = MaximalSize
            Width = Height * OriginalImageRatio
        End If

        ' Assigning the Double quotient to Integer rounds to the nearest value, with ties to even,
        ' so 96 - 63 = 33 gives a padding of 16.
        Dim WidthPadding As Integer = (MaximalSize - Width) / 2
        Dim HeightPadding As Integer = (MaximalSize - Height) / 2

        ' The canvas is always MaximalSize square; the white Clear fills the padding bars around
        ' the scaled picture.
        Dim Bitmap As New Bitmap(MaximalSize, MaximalSize, PixelFormat.Format24bppRgb)

        Dim Graphic As Graphics = Graphics.FromImage(Bitmap)

        Graphic.Clear(Color.White)
        Graphic.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        Graphic.DrawImage(Image,
            New Rectangle(WidthPadding, HeightPadding, Width, Height),
            New Rectangle(0, 0, Image.Width, Image.Height),
            GraphicsUnit.Pixel
        )

        Return Bitmap
    End Function

    Private Shared Function GetMiniature(ProductImage As ProductImage) As Bitmap
        If ProductImage.Image?.ImageMiniature IsNot Nothing Then
            ' The stored miniature bytes are decoded and redrawn into a new Bitmap before Using
            ' disposes the stream, which Image.FromStream needs to keep open while the decoded
            ' image is in use.
            Using MemoryStream As New System.IO.MemoryStream(ProductImage.Image?.ImageMiniature.Value)
                Return GetMiniature(System.Drawing.Image.FromStream(MemoryStream))
            End Using
        Else
            ' Images without a stored miniature show the file_96 resource instead.
            Return My.Resources.file_96
        End If
    End Function

    ''' <summary>
    ''' Přetížení metody pro zadání plné cesty v proměnné <strong>Path</strong>.
    ''' </summary>
    ''' <param name="Path">Cesta k adresáři, v němž hledáme soubory</param>
    ''' <param name="FileNames">Seznam názvů hledaných souborů. Nejedná se o vstup typu <strong>ByRef</strong>.</param>
    Private Shared Function IsFileExist(Path As String, FileNames As List(Of String)) As Boolean
        ' Stops at the first name that exists in the folder; an empty list gives False.
        For Each FileName As String In FileNames
            If File.Exists(Path & "\" & FileName) Then
                Return True
            End If
        Next FileName

        Return False
    End Function 'IsFileExist

    ''' <summary>
    ''' Přetížení metody pro kontrolu existence souboru.
    ''' Slouží pro kontrolu existence nově nahrávaných souborů.
    ''' Tato kontrola se provádí před fyzickým čtením souboru z disku.
    ''' </summary>
    ''' <param name="ExistingFiles">Stávající soubory.</param>
    ''' <param name="NewPaths">Nově nahrávané soubory.</param>
    ''' <returns>Vrací <strong>True</strong> pokud existují soubory se stejnými názvy.</returns>
    Private Shared Function IsFileExist(ExistingFiles As List(Of String), NewPaths As List(Of String)) As Boolean
        Dim Result As Boolean = False

        For Each Path As String In NewPaths
            Dim FileName As String = System.IO.Path.GetFileName(Path)

            ' Names are compared case-insensitively, as in the lookup in AddImagesToProduct, and
            ' only the file-name part of each new path counts.
            If ExistingFiles.Exists(Function(x) x.ToLower = FileName.ToLower) Then
                Result = True
                Exit For
            End If
        Next Path

        Return Result
    End Function 'IsFileExist

#End Region

#End Region

End Class
End Namespace
