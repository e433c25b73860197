' Turns an XML page template into a tree of printable objects and draws that tree onto a print
' page. Each element constructor reads its own attributes and child nodes, starting from its
' parent's box, so children are placed and clipped relative to the parent; Box maps child element
' names to the element types. Printing walks the tree through the Printable interface: Print
' draws, Expand shifts an element after it is built, and GetHeight reports the vertical space it
' takes, which ExpanderBox uses to stack its children. Text, Table, TextArea and List resolve
' template expressions against LegacyPrintController's shared PrintingItem and resolvers, so those
' must be set before a tree is built or printed.
Imports Ralvaro.Model
Imports System.Text.RegularExpressions
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Text
Imports Ralvaro.Platform.Text.Resolve

Namespace Platform.Drawing.Legacy

#Region "Pomocné objekty šablony"

    Partial Friend Class LegacyPrintController

        ''' <summary>
        ''' Common contract for every drawable template element. Print draws at page coordinates
        ''' fixed during construction. Expand moves the element by an offset after construction, for
        ''' containers that only know positions at print time. GetHeight is the vertical extent a
        ''' stacking container should reserve for the element.
        ''' </summary>
        Public Interface Printable
            Sub Print(e As System.Drawing.Printing.PrintPageEventArgs)
            Sub Expand(X As Integer, Y As Integer)
            Function GetHeight() As Integer
        End Interface

        ''' <summary>
        ''' Rectangle shared by the positioned elements. MaxX and MaxY are the right and bottom
        ''' edges the element may not pass; 0 means no edge yet, and the first Width or Height
        ''' assignment sets it from the current X or Y. The public setters enforce that bound, and X
        ''' and Y can only grow, never move back.
        ''' </summary>
        Private Class PrintablePosition
            Implements Printable

            ''' <summary>
            ''' Backing values; the constructor and Expand write them directly to skip the clamping
            ''' done by the public setters.
            ''' </summary>
            Private Property _X As Integer = 0
            Private Property _Y As Integer = 0
            Private Property _Width As Integer = 0
            Private Property _Height As Integer = 0
            ''' <summary>
            ''' Right and bottom limits in page coordinates. Zero marks no limit and is replaced as
            ''' soon as a width or height is first assigned.
            ''' </summary>
            Public Property MaxX As Integer = 0
            Public Property MaxY As Integer = 0

            Public Property X As Integer
                Get
                    Return Me._X
                End Get
                Set(value As Integer)
                    ' The new X is clamped to MaxX when a limit exists, and Math.Max with the
                    ' current value stops X from decreasing, so assigning a smaller value is
                    ' ignored. Width is then shortened so the box still ends at MaxX. Example:
                    ' MaxX 200, X 50, Width 150; setting X to 80 gives X 80 and Width Min(150,
                    ' 120) = 120.
                    Me._X = Math.Max(If(Me.MaxX = 0, value, Math.Min(value, Me.MaxX)), Me._X)
                    Me._Width = Math.Min(Me._Width, Me.MaxX - Me.X)
                End Set
            End Property

            Public Property Y As Integer
                Get
                    Return Me._Y
                End Get
                Set(value As Integer)
                    ' Same rule as X on the vertical axis: Y only grows, stays at most MaxY, and
                    ' Height shrinks so the box keeps ending at MaxY.
                    Me._Y = Math.Max(If(Me.MaxY = 0, value, Math.Min(value, Me.MaxY)), Me._Y)
                    Me._Height = Math.Min(Me._Height, Me.MaxY - Me.Y)
                End Set
            End Property

            Public Property Width As Integer
                Get
                    Return Me._Width
                End Get
                Set(value As Integer)
                    ' The first width on an unbounded element fixes the right edge at X plus that
                    ' width. Later widths are accepted only when they end strictly before that
                    ' edge; otherwise the old width stays. Example: X 80 and MaxX 200: a width of
                    ' 100 is accepted (180 < 200), and 120 is ignored because 200 is not less than
                    ' 200.
                    If Me.MaxX = 0 Then
                        Me._Width = value
                        Me.MaxX = Me._X + value
                    Else
                        If value + Me.X < Me.MaxX Then
                            Me._Width = value
                        End If
                    End If
                End Set
            End Property

            Public Property Height As Integer
                Get
                    Return Me._Height
                End Get
                Set(value As Integer)
                    ' Vertical counterpart of Width: the first height fixes MaxY at Y plus that
                    ' height, and later heights must end strictly above MaxY or they are dropped.
                    If Me.MaxY = 0 Then
                        Me._Height = value
                        Me.MaxY = Me._Y + value
                    Else
                        If value + Me.Y < Me.MaxY Then
                            Me._Height = value
                        End If
                    End If
                End Set
            End Property

            ''' <summary>
            ''' Empty rectangle with no limits; MaxX and MaxY stay 0 until a size is assigned.
            ''' </summary>
            Public Sub New()

            End Sub

            ''' <summary>
            ''' Starts as a copy of the parent's box. X and Y are copied through the backing fields.
            ''' A fresh instance has no limits, so assigning the parent's Width and Height sets MaxX
            ''' and MaxY to the parent's right and bottom edges, and every later attribute is
            ''' confined to the parent. Example: a parent at X 50 with Width 300 gives MaxX 350.
            ''' </summary>
            Public Sub New(ByRef Node As System.Xml.XmlNode, ByRef Parent As PrintablePosition)
                Me._X = Parent._X
                Me._Y = Parent._Y
                Me.Width = Parent.Width
                Me.Height = Parent.Height
                If Node IsNot Nothing Then

                    ' Attributes are applied in document order, each through the clamping setters,
                    ' so order matters: a size given before a position is trimmed when the
                    ' position later moves the box.
                    For Each Attribute As System.Xml.XmlAttribute In Node.Attributes
                        Select Case Attribute.Name.ToLower
                            Case "position"
                                ' Digit runs are pulled out by regex, so any separator works and a
                                ' minus sign is dropped. The numbers are added to the parent's
                                ' origin and turned into integers by implicit conversion.
                                ' Continuing the example above, position 20,10 gives X 70 and
                                ' trims Width to 280; a later size 100,40 is accepted because 170
                                ' < 350.
                                Dim Numbers As MatchCollection = Regex.Matches(Attribute.Value, "[0-9]+")
                                ' A value with other than exactly two numbers is ignored, and the
                                ' element keeps the parent's origin.
                                If Numbers.Count = 2 Then
                                    Me.X += Numbers(0).Value
                                    Me.Y += Numbers(1).Value
                                End If
                                Exit Select
                            Case "size"
                                Dim Numbers As MatchCollection = Regex.Matches(Attribute.Value, "[0-9]+")
                                ' Both numbers are required. Each still has to end before the
                                ' inherited edge, or that dimension keeps its previous value.
                                If Numbers.Count = 2 Then
                                    Me.Width = Numbers(0).Value
                                    Me.Height = Numbers(1).Value
                                End If
                                Exit Select
                            Case "width"
                                Dim Numbers As MatchCollection = Regex.Matches(Attribute.Value, "[0-9]+")
                                ' Exactly one number is required; with none or several, the
                                ' attribute is ignored.
                                If Numbers.Count = 1 Then
                                    Me.Width = Numbers(0).Value
                                End If
                                Exit Select
                            Case "height"
                                Dim Numbers As MatchCollection = Regex.Matches(Attribute.Value, "[0-9]+")
                                If Numbers.Count = 1 Then
                                    Me.Height = Numbers(0).Value
                                End If
                                Exit Select
                        End Select
                    Next

                End If
            End Sub

            ''' <summary>
            ''' Shifts the origin through the backing fields. This skips the clamp and leaves MaxX
            ''' and MaxY where they were, so a moved element keeps its width and height even if it
            ''' now reaches past its old edges.
            ''' </summary>
            Public Overridable Sub Expand(X As Integer, Y As Integer) Implements Printable.Expand
                Me._X += X
                Me._Y += Y
            End Sub

            ''' <summary>
            ''' Fixed-size elements report their declared Height, which ExpanderBox uses as the
            ''' space to skip.
            ''' </summary>
            Public Overridable Function GetHeight() As Integer Implements Printable.GetHeight
                Return Me.Height
            End Function

            ''' <summary>
            ''' Draws nothing: a plain positioned element only carries geometry, and subclasses
            ''' override this to paint.
            ''' </summary>
            Public Overridable Sub Print(e As Printing.PrintPageEventArgs) Implements Printable.Print

            End Sub
        End Class

        Partial Private Class PrintableFont
            Inherits PrintablePosition


            ''' <summary>
            ''' Font settings read by text-drawing elements; the defaults apply when nothing sets
            ''' them.
            ''' </summary>
            Public Property FontFamily As String = "arial"
            Public Property FontSize As Single = 10
            Public Property FontWeight As FontStyle = FontStyle.Regular
            Public Property Align As StringAlignment = StringAlignment.Near

            Public ReadOnly Property Font As System.Drawing.Font
                Get
                    ' Each read builds a new Font from the three settings, so property changes
                    ' show up on the next read, and every caller gets a separate object.
                    Return New System.Drawing.Font(Me.FontFamily, Me.FontSize, Me.FontWeight)
                End Get
            End Property

            Public Sub New()

            End Sub

        End Class

        ''' <summary>
        ''' Container element: its own attributes give an optional border, and its child nodes
        ''' become the elements drawn inside it, in document order.
        ''' </summary>
        Private Class Box
            Inherits PrintableFont

            Public Property BorderWidth As Single = 0
            Public Property Elements As New List(Of Printable)

            Public Sub New(ByRef Node As System.Xml.XmlNode, ByRef Parent As PrintableFont)
                MyBase.New(Node, Parent)

                ' Only borderwidth is read here, because the base constructor has already applied
                ' position and size. The attribute text becomes a Single by implicit conversion.
                For Each A As System.Xml.XmlAttribute In Node.Attributes
                    Select Case A.Name.ToLower
                        Case "borderwidth"
                            Me.BorderWidth = A.Value
                    End Select
                Next

                ' Each recognised child name creates the matching element with this box as parent,
                ' so the child's coordinates start at the box origin and are limited to the box.
                ' Names are matched case-insensitively; any other node, including comments and
                ' text, is skipped.
                For Each N As System.Xml.XmlNode In Node.ChildNodes
                    Select Case N.Name.ToLower
                        Case "text"
                            Me.Elements.Add(New Text(N, Me))
                        Case "line"
                            Me.Elements.Add(New Line(N, Me))
                        Case "box"
                            Me.Elements.Add(New Box(N, Me))
                        Case "table"
                            Me.Elements.Add(New Table(N, Me))
                        Case "image"
                            Me.Elements.Add(New Image(N, Me))
                        Case "textarea"
                            Me.Elements.Add(New TextArea(N, Me))
                        Case "list"
                            Me.Elements.Add(New List(N, Me))
                    End Select
                Next
            End Sub

            ''' <summary>
            ''' The border is drawn first and the children after it, in list order, so later
            ''' children paint over earlier ones and over the border. A BorderWidth of 0 means no
            ''' border.
            ''' </summary>
            Public Overrides Sub Print(e As Printing.PrintPageEventArgs)

                If Me.BorderWidth > 0 Then

                    Using Pen As New Pen(Brushes.Black, Me.BorderWidth)
                        e.Graphics.DrawRectangle(Pen, Me.X, Me.Y, Me.Width, Me.Height)
                    End Using

                End If

                For Each Element In Me.Elements

                    Element.Print(e)

                Next

            End Sub


            ''' <summary>
            ''' Moving a box moves everything inside it, recursively through nested boxes, so
            ''' children keep their place relative to the box.
            ''' </summary>
            Public Overrides Sub Expand(X As Integer, Y As Integer)
                MyBase.Expand(X, Y)
                For Each El In Elements
                    El.Expand(X, Y)
                Next
            End Sub
        End Class

        ''' <summary>
        ''' Straight line between two absolute points. Width serves both as the pen width and as the
        ''' height reported to stacking containers.
        ''' </summary>
        Private Class Line
            Implements Printable

            Public Property StartPoint As System.Drawing.Point
            Public Property EndPoint As System.Drawing.Point
            Public Property Color As System.Drawing.Color
            Public Property Width As Integer

            ''' <summary>
            ''' The end points default to the page origin and the colour to black. The start and end
            ''' attributes are offsets from the parent's X and Y as they are at construction time; a
            ''' later Expand of the line moves them.
            ''' </summary>
            Public Sub New(ByRef Node As System.Xml.XmlNode, ByRef Parent As PrintablePosition)

                Me.StartPoint = New Point(0, 0)
                Me.EndPoint = New Point(0, 0)
                Me.Color = System.Drawing.Color.Black
                Me.Width = 0

                For Each A As System.Xml.XmlAttribute In Node.Attributes
                    Select Case A.Name.ToLower
                        Case "start"
                            Dim Numbers As MatchCollection = Regex.Matches(A.Value, "[0-9]+")
                            If Numbers.Count = 2 Then
                                ' Example: a parent at (50, 100) and start 0,5 give a start point
                                ' of (50, 105).
                                Me.StartPoint = New Point(Parent.X + Numbers(0).Value, Parent.Y + Numbers(1).Value)
                            End If
                            Exit Select
                        Case "end"
                            Dim Numbers As MatchCollection = Regex.Matches(A.Value, "[0-9]+")
                            If Numbers.Count = 2 Then
                                Me.EndPoint = New Point(Parent.X + Numbers(0).Value, Parent.Y + Numbers(1).Value)
                            End If
                            Exit Select
                        Case "width"
                            ' The attribute text becomes an integer by implicit conversion.
                            Me.Width = A.Value
                            Exit Select
                    End Select
                Next

            End Sub

            Public Sub Print(e As Printing.PrintPageEventArgs) Implements Printable.Print

                ' A new pen is made for each call and disposed after drawing.
                Using Pen As New System.Drawing.Pen(Me.Color, Me.Width)
                    e.Graphics.DrawLine(Pen, Me.StartPoint, Me.EndPoint)
                End Using

            End Sub

            ''' <summary>
            ''' Overload used by Table to draw borders and separators at positions computed while
            ''' printing. It overwrites the stored points, so after the first call the points read
            ''' from XML no longer matter.
            ''' </summary>
            Public Sub Print(StartPoint As Point, EndPoint As Point, e As Printing.PrintPageEventArgs)

                Me.StartPoint = StartPoint
                Me.EndPoint = EndPoint
                Me.Print(e)

            End Sub

            ''' <summary>
            ''' Both ends move by the same offset, so the line keeps its length and direction.
            ''' </summary>
            Public Sub Expand(X As Integer, Y As Integer) Implements Printable.Expand

                Me.StartPoint = New Point(Me.StartPoint.X + X, Me.StartPoint.Y + Y)
                Me.EndPoint = New Point(Me.EndPoint.X + X, Me.EndPoint.Y + Y)

            End Sub

            ''' <summary>
            ''' The pen width is reported as the line's height when a container stacks its children.
            ''' </summary>
            Public Function GetHeight() As Integer Implements Printable.GetHeight

                Return Me.Width

            End Function

        End Class

        Partial Private Class Text
            Inherits PrintableFont

            ''' <summary>
            ''' Value is the text to draw, already resolved during construction. Suffix is appended
            ''' to it unresolved when printing.
            ''' </summary>
            Public Property Value As String
            Public Property Suffix As String

            ''' <summary>
            ''' The base constructor reads the box first; then the value and suffix attributes are
            ''' read.
            ''' </summary>
            Public Sub New(ByRef Node As System.Xml.XmlNode, ByRef ParentParameters As PrintableFont)
                MyBase.New(Node, ParentParameters)

                For Each Attribute As System.Xml.XmlAttribute In Node.Attributes

                    Select Case Attribute.Name.ToLower

                        Case "value"

                            ' A value that contains a bracketed expression, or that starts with
                            ' SELECT in any case, is resolved once here against the shared
                            ' PrintingItem through the shared TextResolver. Anything else prints
                            ' literally. Because resolution happens during construction, the tree
                            ' must be built after PrintingItem is set.
                            If Regex.Match(Attribute.Value, "\[.+\]").Success OrElse Attribute.Value.ToUpper.StartsWith("SELECT") Then

                                Me.Value = TextResolver.Resolve(Attribute.Value, PrintingItem)

                            Else

                                Me.Value = Attribute.Value

                            End If


                        Case "suffix"

                            Me.Suffix = Attribute.Value

                    End Select

                Next

            End Sub

            Public Overrides Sub Print(e As Printing.PrintPageEventArgs)

                ' Concatenation treats a missing Value or Suffix as empty.
                Dim PrintValue As String = Me.Value & Me.Suffix
                Dim MS As SizeF = e.Graphics.MeasureString(PrintValue, Me.Font)
                Dim Position As PointF, PositionSize As SizeF

                ' Right alignment measures the string and places it so its right edge meets X +
                ' Width, using the measured size as the layout box. Example: X 100, Width 80 and
                ' text 30 wide start at 150. Any other alignment uses the element's whole box from
                ' its top-left corner.
                If Me.Align = StringAlignment.Far Then

                    Position = New PointF(Me.X + Me.Width - MS.Width, Me.Y)
                    PositionSize = MS

                Else

                    Position = New PointF(Me.X, Me.Y)
                    PositionSize = New SizeF(Me.Width, Me.Height)

                End If

                ' NoWrap keeps the text on one line, and whatever does not fit the layout
                ' rectangle is clipped.
                e.Graphics.DrawString(PrintValue, Me.Font, Brushes.Black, New RectangleF(Position, PositionSize), New StringFormat(StringFormatFlags.NoWrap))

            End Sub
        End Class

        ''' <summary>
        ''' Data table: a header row built from the column definitions, then one row per item of the
        ''' collection named by Source. Rows are rebuilt from the definitions on every Print and
        ''' GetHeight, so a table moved by Expand places its cells from its current X and Y.
        ''' </summary>
        Private Class Table
            Inherits PrintableFont

            Public Property Columns As New List(Of Column)
            Public Property HeaderStyle As RowStyle = Nothing
            Public Property RowsStyle As RowStyle = Nothing
            Public Property Source As String

            ''' <summary>
            ''' The header and rows styles are built with the table's parent as their frame, not
            ''' with the table itself.
            ''' </summary>
            Public Sub New(ByRef Node As System.Xml.XmlNode, ByRef Parent As PrintableFont)

                MyBase.New(Node, Parent)

                For Each SubNode As System.Xml.XmlNode In Node.ChildNodes
                    Select Case SubNode.Name.ToLower

                        Case "header"
                            Me.HeaderStyle = New RowStyle(SubNode, Parent)

                        Case "rows"
                            Me.RowsStyle = New RowStyle(SubNode, Parent)

                        Case "columns"
                            ' Each columns element starts a new list, so when there are several,
                            ' only the last one's columns remain.
                            Me.Columns = New List(Of Column)

                            ' Only column children count; other nodes inside the columns element
                            ' are skipped.
                            For Each Column As System.Xml.XmlNode In SubNode.ChildNodes

                                Select Case Column.Name.ToLower

                                    Case "column"

                                        Dim NewColumn As New Column(Column)
                                        Me.Columns.Add(NewColumn)

                                End Select

                            Next

                    End Select
                Next

                ' Attributes are read after the children. Only source matters here, because the
                ' base constructor has already handled position and size.
                For Each A As System.Xml.XmlAttribute In Node.Attributes
                    Select Case A.Name.ToLower
                        Case "source"
                            Me.Source = A.Value
                    End Select
                Next

            End Sub

            ''' <summary>
            ''' Builds the rows to draw: row 0 is the header, followed by one row per item of the
            ''' resolved collection. Cell texts are placed relative to the table's origin, and Print
            ''' later moves them into their cells. Header cells use HeaderStyle and data cells use
            ''' RowsStyle, so the template must have both a header element and a rows element.
            ''' </summary>
            Private Function GetRows() As List(Of Row)

                Dim Result As New List(Of Row)

                Dim NewRow As New Row
                With NewRow

                    For Each Column In Me.Columns

                        ' Inside the initializer, .X and .Y refer to the new text element, whose
                        ' position starts at the table's. Padding therefore moves the text in from
                        ' the cell's top-left corner, and width and height shrink by the padding
                        ' on both sides. Example: column width 100 and padding 4 give a text 92
                        ' wide, starting 4 in from the left. Column.Align chooses left or right
                        ' placement.
                        Dim TextElement As New Text(Column.HeaderText, Me) With {.X = .X + HeaderStyle.Padding, .Y = .Y + HeaderStyle.Padding, .Height = HeaderStyle.Height - (2 * HeaderStyle.Padding), .Width = Column.Width - (2 * HeaderStyle.Padding), .FontFamily = HeaderStyle.FontFamily, .FontSize = HeaderStyle.FontSize, .FontWeight = HeaderStyle.FontWeight, .Align = Column.Align}
                        .Cells.Add(New Cell(Column.Width, TextElement))

                    Next

                End With

                With NewRow
                    ' Row-level settings come from the header style. All four borders apply to the
                    ' single header row, and VerticalSeparator becomes the line between its cells.
                    .Background = HeaderStyle.Background
                    .Height = HeaderStyle.RowHeight
                    .TopBorder = HeaderStyle.TopBorder
                    .BottomBorder = HeaderStyle.BottomBorder
                    .LeftBorder = HeaderStyle.LeftBorder
                    .RightBorder = HeaderStyle.RightBorder
                    .Separator = HeaderStyle.VerticalSeparator
                End With

                Result.Add(NewRow)

                Using DB As New RalvaroContext

                    ' Source is resolved against the shared PrintingItem, so each printed item
                    ' gets its own collection. When it resolves to Nothing, only the header row is
                    ' returned.
                    Dim Collection = CollectionResolver.Resolve(LegacyPrintController.PrintingItem, Me.Source)

                    If Collection IsNot Nothing Then

                        For Each Item As IExportable In Collection

                            NewRow = New Row

                            With NewRow

                                For Each Column In Me.Columns

                                    ' Each column's value expression is resolved against the
                                    ' current collection item, and the column suffix is appended
                                    ' after resolution. Placement follows the header cells, using
                                    ' RowsStyle padding and font.
                                    Dim TextElement As New Text(TextResolver.Resolve(Column.Value, Item) & Column.Suffix, Me) With {.X = .X + Me.RowsStyle.Padding, .Y = .Y + Me.RowsStyle.Padding, .Height = Me.RowsStyle.Height - (2 * Me.RowsStyle.Padding), .Width = Column.Width - (2 * Me.RowsStyle.Padding), .FontFamily = Me.RowsStyle.FontFamily, .FontSize = Me.RowsStyle.FontSize, .FontWeight = Me.RowsStyle.FontWeight, .Align = Column.Align}
                                    .Cells.Add(New Cell(Column.Width, TextElement))

                                Next

                            End With

                            With NewRow
                                .Background = Me.RowsStyle.Background
                                .Height = Me.RowsStyle.RowHeight
                                ' Every data row first gets the horizontal separator above and
                                ' below. The outer top and bottom borders are put on the first and
                                ' last data rows after the loop.
                                .TopBorder = Me.RowsStyle.HorizontalSeparator
                                .BottomBorder = Me.RowsStyle.HorizontalSeparator
                                .LeftBorder = Me.RowsStyle.LeftBorder
                                .RightBorder = Me.RowsStyle.RightBorder
                                .Separator = Me.RowsStyle.VerticalSeparator
                            End With

                            Result.Add(NewRow)

                        Next

                    End If

                End Using


                ' More than one row means there is at least one data row. Example: with three
                ' items, row 1 gets the top border, row 3 gets the bottom border, and row 2 keeps
                ' the separators; with one item, row 1 gets both borders.
                If Result.Count > 1 Then

                    Result(1).TopBorder = Me.RowsStyle.TopBorder
                    Result(Result.Count - 1).BottomBorder = Me.RowsStyle.BottomBorder

                End If

                Return Result

            End Function

            ''' <summary>
            ''' Draws row by row from the table's origin. RowPosition is the top of the current row
            ''' and CellPosition the left edge of the current cell, both relative to the table.
            ''' After the cells, CellPosition equals the sum of the column widths, which sets the
            ''' length of the top and bottom borders and the place of the right border.
            ''' </summary>
            Public Overrides Sub Print(e As Printing.PrintPageEventArgs)

                Dim Rows As List(Of Row) = GetRows()
                Dim CellPosition As Integer = 0
                Dim RowPosition As Integer = 0

                For Each Row In Rows

                    If Row.LeftBorder IsNot Nothing Then

                        Row.LeftBorder.Print(New Point(Me.X + 0, Me.Y + RowPosition), New Point(Me.X + 0, Me.Y + RowPosition + Row.Height), e)

                    End If

                    For Each Cell In Row.Cells

                        ' A separator goes before every cell except the first, so it never doubles
                        ' the left border. Example: columns 50 and 80 give a separator at X + 50
                        ' and a right border at X + 130.
                        If CellPosition <> 0 And Row.Separator IsNot Nothing Then

                            Row.Separator.Print(New Point(Me.X + CellPosition, Me.Y + RowPosition), New Point(Me.X + CellPosition, Me.Y + RowPosition + Row.Height), e)

                        End If

                        ' The cell text was built at the table's origin, and Expand moves it by
                        ' the cell's offset before drawing. Rows are rebuilt on every call, so
                        ' each text is shifted only once.
                        Cell.Text.Expand(CellPosition, RowPosition)
                        Cell.Text.Print(e)
                        CellPosition += Cell.Width

                    Next

                    If Row.TopBorder IsNot Nothing Then

                        Row.TopBorder.Print(New Point(Me.X + 0, Me.Y + RowPosition), New Point(Me.X + CellPosition, Me.Y + RowPosition), e)

                    End If

                    If Row.BottomBorder IsNot Nothing Then

                        Row.BottomBorder.Print(New Point(Me.X + 0, Me.Y + RowPosition + Row.Height), New Point(Me.X + CellPosition, Me.Y + RowPosition + Row.Height), e)

                    End If

                    If Row.RightBorder IsNot Nothing Then

                        Row.RightBorder.Print(New Point(Me.X + CellPosition, Me.Y + RowPosition), New Point(Me.X + CellPosition, Me.Y + RowPosition + Row.Height), e)

                    End If

                    ' The next row starts below this row's Height, which came from the style's
                    ' RowHeight, and the horizontal position returns to the left edge.
                    RowPosition += Row.Height
                    CellPosition = 0

                Next

            End Sub

            ''' <summary>
            ''' Sum of all row heights, header included. Like Print, it builds the rows and so
            ''' resolves the collection again. Example: a header of 20 and three rows of 20 give 80.
            ''' </summary>
            Public Overrides Function GetHeight() As Integer

                Dim Rows As List(Of Row) = GetRows()
                Dim Result As Integer = 0

                For Each Row In Rows

                    Result = Result + Row.Height

                Next

                Return Result

            End Function


            ''' <summary>
            ''' Style for either the header or the data rows: padding, background, font settings
            ''' from the base class, and the lines used as borders and separators.
            ''' </summary>
            Public Class RowStyle
                Inherits PrintableFont

                Public Property Background As System.Drawing.Color = System.Drawing.Color.White
                Public Property Padding As Integer = 0
                Public Property RowHeight As Integer = 20
                Public Property VerticalSeparator As Line = Nothing
                Public Property HorizontalSeparator As Line = Nothing
                Public Property TopBorder As Line = Nothing
                Public Property LeftBorder As Line = Nothing
                Public Property RightBorder As Line = Nothing
                Public Property BottomBorder As Line = Nothing

                Public Sub New(ByRef Node As System.Xml.XmlNode, ByRef Parent As PrintableFont)

                    MyBase.New(Node, Parent)

                    For Each Attribute As System.Xml.XmlAttribute In Node.Attributes

                        Select Case Attribute.Name.ToLower

                            ' Background is looked up by colour name; padding becomes an integer
                            ' by implicit conversion.
                            Case "background"

                                Me.Background = System.Drawing.Color.FromName(Attribute.Value)

                            Case "padding"

                                Me.Padding = Attribute.Value

                        End Select

                    Next

                    ' Each line child is classified by its type and orientation attributes,
                    ' compared in lower case. A border takes top, left, right or bottom; a
                    ' separator is horizontal (between rows) or vertical (between cells). Other
                    ' combinations are ignored, and a repeated combination replaces the earlier
                    ' line.
                    For Each SubNode As System.Xml.XmlNode In Node.ChildNodes

                        Select Case SubNode.Name.ToLower

                            Case "line"

                                Dim LineType As String = ""
                                Dim LineOrientation As String = ""

                                For Each Attribute As System.Xml.XmlAttribute In SubNode.Attributes

                                    Select Case Attribute.Name.ToLower

                                        Case "type"
                                            LineType = Attribute.Value.ToLower

                                        Case "orientation"
                                            LineOrientation = Attribute.Value.ToLower

                                    End Select

                                Next

                                Select Case LineType

                                    Case "border"

                                        Select Case LineOrientation

                                            Case "top"
                                                ' The line is parsed with the style as its parent,
                                                ' but Table.Print supplies its own end points, so
                                                ' only the pen settings of these lines affect the
                                                ' drawing.
                                                Me.TopBorder = New Line(SubNode, Me)

                                            Case "left"
                                                Me.LeftBorder = New Line(SubNode, Me)

                                            Case "right"
                                                Me.RightBorder = New Line(SubNode, Me)

                                            Case "bottom"
                                                Me.BottomBorder = New Line(SubNode, Me)

                                        End Select

                                    Case "separator"

                                        Select Case LineOrientation

                                            Case "horizontal"
                                                Me.HorizontalSeparator = New Line(SubNode, Me)

                                            Case "vertical"
                                                Me.VerticalSeparator = New Line(SubNode, Me)

                                        End Select


                                End Select

                        End Select


                    Next

                End Sub

            End Class

            ''' <summary>
            ''' One table column read from a column element: header text, a width that also decides
            ''' cell positions, a value expression resolved for each row item, and a suffix appended
            ''' after resolution.
            ''' </summary>
            Public Class Column
                Public Property HeaderText As String
                Public Property Width As Integer
                Public Property Value As String
                Public Property Suffix As String
                Public Property Description As String = Nothing
                Public Property Align As System.Drawing.StringAlignment = System.Drawing.StringAlignment.Near

                Public Sub New(ByRef Node As System.Xml.XmlNode)

                    For Each Attribute As System.Xml.XmlAttribute In Node.Attributes

                        Select Case Attribute.Name.ToLower

                            Case "headertext"
                                Me.HeaderText = Attribute.Value

                            Case "width"
                                Me.Width = Attribute.Value

                            Case "value"
                                Me.Value = Attribute.Value

                            Case "suffix"
                                Me.Suffix = Attribute.Value

                            Case "description"
                                Me.Description = Attribute.Value

                            Case "align"

                                ' Only the exact lower-case value right switches to right
                                ' alignment; anything else keeps left alignment.
                                Select Case Attribute.Value

                                    Case "right"
                                        Me.Align = System.Drawing.StringAlignment.Far

                                End Select

                        End Select

                    Next

                End Sub

            End Class

            ''' <summary>
            ''' Pairs a cell's text element with the column width that Table.Print uses to advance
            ''' to the next cell.
            ''' </summary>
            Public Class Cell

                Public Property Width As Integer
                Public Property Text As Text

                Public Sub New(Width As Integer, Value As Text)
                    Me.Width = Width
                    Me.Text = Value
                End Sub

            End Class

            ''' <summary>
            ''' One printed row: its height, its lines and its cells. A line left as Nothing means
            ''' that edge is not drawn.
            ''' </summary>
            Public Class Row

                Public Sub New()

                End Sub

                Public Property Background As System.Drawing.Color = System.Drawing.Color.White
                Public Property Height As Integer = 20
                Public Property TopBorder As Line = Nothing
                Public Property LeftBorder As Line = Nothing
                Public Property RightBorder As Line = Nothing
                Public Property BottomBorder As Line = Nothing
                Public Property Separator As Line = Nothing
                Public Property Cells As New List(Of Cell)

            End Class

        End Class

        ''' <summary>
        ''' Pomocná třída pro tisk faktur.
        ''' </summary>
        ''' <remarks></remarks>
        Partial Private Class Page
            Inherits Box


            Private _Title As String
            Public Property Title() As String
                Get
                    Return _Title
                End Get
                Set(ByVal value As String)
                    Me._Title = value
                End Set
            End Property

            Private _Action As String
            Public Property Action() As String
                Get
                    Return _Action
                End Get
                Set(ByVal value As String)
                    Me._Action = value
                End Set
            End Property

            ''' <summary>
            ''' Parts of the page held in addition to the box's own elements.
            ''' </summary>
            Public Property Header As Box
            Public Property Footer As Box
            Public Property Expander As ExpanderBox

            ''' <summary>
            ''' The page's own border and elements are drawn first, then the expander, if one is
            ''' set, on top of them.
            ''' </summary>
            Public Overrides Sub Print(e As Printing.PrintPageEventArgs)

                MyBase.Print(e)

                If Expander IsNot Nothing Then

                    Expander.Print(e)

                End If

            End Sub

        End Class

        ''' <summary>
        ''' Rozpínací panel
        ''' </summary>
        ''' <remarks></remarks>
        Private Class ExpanderBox
            Inherits Box
            ''' <summary>
            ''' Parsed like any Box; the stacking happens only when printing.
            ''' </summary>
            Public Sub New(ByRef Node As System.Xml.XmlNode, ByRef ParentParameters As PrintableFont)
                MyBase.New(Node, ParentParameters)
            End Sub

            ''' <summary>
            ''' Stacks the children vertically: each one is moved down by the total height of the
            ''' ones before it, then Box.Print draws them all. Example: heights 30, 80 and 20 give
            ''' shifts of 0, 30 and 110. The shifts change the elements themselves, so printing the
            ''' same object twice would move them again; InvoiceDocument_PrintPage builds a fresh
            ''' page tree for every page.
            ''' </summary>
            Public Overrides Sub Print(e As Printing.PrintPageEventArgs)

                Dim GrowStart As Integer = 0

                For Each El In Elements

                    El.Expand(0, GrowStart)
                    GrowStart += El.GetHeight

                Next

                MyBase.Print(e)

            End Sub

        End Class

        Partial Private Class Image
            Inherits PrintablePosition

            ''' <summary>
            ''' The picture to draw; when it is Nothing, nothing is printed.
            ''' </summary>
            Public Property Source As System.Drawing.Image

            ''' <summary>
            ''' Tiskne obrazek.
            ''' </summary>
            ''' <param name="e">Argument vykreslovani.</param>
            ''' <remarks></remarks>
            Public Overrides Sub Print(e As Printing.PrintPageEventArgs)

                If Source IsNot Nothing Then

                    ' The picture is fitted into the box with its aspect ratio kept, and centred
                    ' on the other axis. When the box is relatively wider than the picture, height
                    ' is the limit; otherwise width is. Example: a 200 x 100 box (ratio 2) and a
                    ' 400 x 400 picture (ratio 1) give a 100 x 100 image drawn 50 in from the
                    ' left.
                    Dim BoxRatio As Double = Me.Width / CDbl(Me.Height)
                    Dim SourceRatio As Double = Me.Source.Width / CDbl(Me.Source.Height)

                    Dim PrintX As Integer
                    Dim PrintY As Integer
                    Dim PrintWidth As Integer
                    Dim PrintHeight As Integer

                    If BoxRatio > SourceRatio Then

                        PrintWidth = ((Me.Height / CDbl(Me.Source.Height)) * Me.Source.Width)
                        PrintHeight = Me.Height

                        ' The Double results are rounded when stored in the Integer variables.
                        PrintX = Me.X + ((Me.Width - PrintWidth) / 2)
                        PrintY = Me.Y

                    Else

                        PrintWidth = Me.Width
                        PrintHeight = ((Me.Width / CDbl(Me.Source.Width)) * Me.Source.Height)

                        PrintX = Me.X
                        PrintY = Me.Y + ((Me.Height - PrintHeight) / 2)

                    End If

                    e.Graphics.DrawImage(Me.Source, New System.Drawing.Rectangle(New System.Drawing.Point(PrintX, PrintY), New System.Drawing.Size(PrintWidth, PrintHeight)))

                End If

            End Sub
        End Class

        ''' <summary>
        ''' Třída pro tisknutí textu
        ''' </summary>
        ''' <remarks></remarks>
        Private Class TextArea
            Inherits PrintableFont

            ''' <summary>
            ''' Runs of text with their fonts, in reading order, built from the element's content.
            ''' </summary>
            Public Property Fragments As New List(Of TextFragment)


            ''' <summary>
            ''' After the base box is read, the content is turned into fragments, starting from this
            ''' element's font.
            ''' </summary>
            Sub New(ByRef Node As System.Xml.XmlNode, ByRef Parent As PrintableFont)
                MyBase.New(Node, Parent)

                For Each N As System.Xml.XmlAttribute In Node.Attributes

                    Select Case N.Name.ToLower
                        Case Else

                    End Select

                Next

                GetTextFragments(Node, Me.Font, Me.Fragments)

                If Me.Fragments.Count > 0 Then

                    ' Leading whitespace of the first fragment and trailing whitespace of the last
                    ' are removed, so the indentation and line breaks around the content in the
                    ' XML do not print.
                    Me.Fragments(0).Value = Me.Fragments(0).Value.TrimStart

                    Me.Fragments(Me.Fragments.Count - 1).Value = Me.Fragments(Me.Fragments.Count - 1).Value.TrimEnd

                End If

            End Sub

            ''' <summary>
            ''' Flows the fragments like running text. PositionX and PositionY are the pen position
            ''' inside the box. Each pass measures how much of the remaining text fits on the rest
            ''' of the current line, draws that part and drops it from the remainder.
            ''' </summary>
            Public Overrides Sub Print(e As Printing.PrintPageEventArgs)

                Dim PositionX As Single = 0
                Dim PositionY As Single = 0

                For Each Text In Me.Fragments

                    Dim RestText As String = Text.Value

                    Do

                        ' The layout area is the width left on the current line by the height of
                        ' one line of this font, so at most one line is measured and drawn per
                        ' pass.
                        Dim FragmentSize As New SizeF(Me.Width - PositionX, Text.Font.Height)
                        Dim TextFormat As New System.Drawing.StringFormat
                        TextFormat.Trimming = System.Drawing.StringTrimming.Word

                        Dim RestCharacters, OutputCharacters As Integer
                        ' StringTrimming.Word makes the fitting part end at a word boundary. The
                        ' number of characters that fit is written into RestCharacters, and
                        ' FragmentSize becomes the size actually used, which decides how far the
                        ' pen moves.
                        FragmentSize = e.Graphics.MeasureString(RestText, Text.Font, FragmentSize, TextFormat, RestCharacters, OutputCharacters)

                        e.Graphics.DrawString(RestText, Text.Font, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(New System.Drawing.PointF(Me.X + PositionX, Me.Y + PositionY), FragmentSize), TextFormat)

                        RestText = RestText.Substring(RestCharacters)

                        ' A remainder means the line is full, and a fragment ending in CRLF also
                        ' forces a break; in both cases the pen goes to the start of the next
                        ' line, one measured height lower. Otherwise the next fragment continues
                        ' on the same line right after this one. Example: a fragment 60 wide moves
                        ' the next one to PositionX + 60.
                        If RestText.Length > 0 Or Text.Value.EndsWith(vbCrLf) Then

                            PositionY += FragmentSize.Height
                            PositionX = 0

                        Else

                            PositionX += FragmentSize.Width

                        End If

                    Loop While RestText.Length > 0

                Next

            End Sub


            ''' <summary>
            ''' Walks the children of Node and appends one fragment per text node, carrying the
            ''' current font down through font elements. ReplaceTags resolves the text against
            ''' PrintingItem. It is False while reading a textrepeat template, whose text is
            ''' resolved later for each related object.
            ''' </summary>
            Private Sub GetTextFragments(ByRef Node As System.Xml.XmlNode, ByRef ParentFont As System.Drawing.Font, ByRef Fragments As List(Of TextFragment), Optional ReplaceTags As Boolean = True)
                For Each N As System.Xml.XmlNode In Node.ChildNodes

                    Select Case N.Name.ToLower

                        ' XmlText nodes are named #text. Whitespace, CDATA and comment nodes have
                        ' other names and are skipped.
                        Case "#text"

                            Dim Value As String = N.Value

                            ' A database context is opened for each text node and disposed after
                            ' resolution.
                            Using DB As New RalvaroContext

                                If ReplaceTags Then

                                    Value = LegacyTextResolver.GetAttributeText(Value, PrintingItem, DB)

                                End If

                            End Using

                            Fragments.Add(New TextFragment(Value, ParentFont))

                        Case "font"

                            ' A font element starts from the enclosing font and overrides only the
                            ' attributes it gives. Style replaces the whole style, so bold and
                            ' italic cannot be combined.
                            Dim NewFontSize As Single = ParentFont.Size
                            Dim NewFontFamily As String = ParentFont.FontFamily.Name
                            Dim NewFontStyle As FontStyle = ParentFont.Style

                            For Each FontAttribute As System.Xml.XmlAttribute In N.Attributes

                                Select Case FontAttribute.Name.ToLower

                                    Case "size"
                                        Single.TryParse(FontAttribute.Value, NewFontSize)

                                    Case "family"
                                        NewFontFamily = FontAttribute.Value

                                    Case "style"
                                        Select Case FontAttribute.Value.ToLower

                                            Case "bold"
                                                NewFontStyle = FontStyle.Bold

                                            Case "italic"
                                                NewFontStyle = FontStyle.Italic

                                            Case "normal"
                                                NewFontStyle = FontStyle.Regular

                                        End Select

                                End Select

                            Next

                            Dim NewFont As System.Drawing.Font = New System.Drawing.Font(NewFontFamily, NewFontSize, NewFontStyle)
                            ' ReplaceTags is passed on, so text inside a font element within a
                            ' textrepeat is resolved per related object, like the text around it.
                            GetTextFragments(N, NewFont, Fragments, ReplaceTags)

                        ' Repeated text: the content is parsed once into a template, then copied
                        ' for each object related to PrintingItem under the Source name.
                        Case "textrepeat"
                            Dim Source As String = Nothing
                            Dim Separator As String = String.Empty

                            For Each Attribute As System.Xml.XmlAttribute In N.Attributes

                                Select Case Attribute.Name.ToLower

                                    Case "source"
                                        Source = Attribute.Value

                                    Case "separator"
                                        Separator = Attribute.Value

                                    Case Else

                                End Select

                            Next

                            Dim RepeatTemplate As New List(Of TextFragment)

                            GetTextFragments(N, ParentFont, RepeatTemplate, False)

                            Using DB As New RalvaroContext

                                ' Each template fragment is resolved against the related object
                                ' and keeps the font it was parsed with.
                                For Each SourceItem In PrintingItem.GetRelatedObjects(Source, DB)

                                    For Each TempItem In RepeatTemplate

                                        Fragments.Add(New TextFragment(LegacyTextResolver.GetAttributeText(TempItem.Value, SourceItem, DB), TempItem.Font))

                                    Next

                                    ' The separator follows every item, the last one included, and
                                    ' a literal \n in it becomes CRLF, which Print treats as a
                                    ' line break. Without a separator attribute it is empty.
                                    Fragments.Add(New TextFragment(Separator.Replace("\n", vbCrLf), ParentFont))

                                Next

                            End Using

                    End Select

                Next

            End Sub

        End Class

        ''' <summary>
        ''' Jeden fragment textu s fontem
        ''' </summary>
        ''' <remarks></remarks>
        Private Class TextFragment

            ''' <summary>
            ''' A piece of text drawn with one font; several fragments can share the same Font
            ''' object.
            ''' </summary>
            Sub New(Value As String, Font As System.Drawing.Font)
                Me.Value = Value
                Me.Font = Font
            End Sub

            Public Property Value As String

            Public Property Font As System.Drawing.Font

        End Class

        ''' <summary>
        ''' Tisk seznamu
        ''' </summary>
        ''' <remarks></remarks>
        Private Class List
            Inherits PrintableFont
            Implements Template.INode

            ''' <summary>
            ''' Header and Body hold the elements and height of the header and of one repeated body
            ''' entry. Style holds optional borders and separators, and Source names the collection
            ''' to list.
            ''' </summary>
            Public Property Header As Template.ListItem
            Public Property Body As Template.ListItem
            Public Property Style As Template.ListStyle
            Public Property Source As String

            ''' <summary>
            ''' Children are read first, then the source attribute. Header and body items get this
            ''' list as their parent, so their fonts can fall back to it.
            ''' </summary>
            Public Sub New(ByRef Node As System.Xml.XmlNode, ByRef Parent As PrintableFont)

                MyBase.New(Node, Parent)

                For Each SubNode As System.Xml.XmlNode In Node.ChildNodes

                    Select Case SubNode.Name.ToLower

                        Case "header"
                            Me.Header = Me.CreateListItem(SubNode, Me)

                        Case "body"
                            Me.Body = Me.CreateListItem(SubNode, Me)

                        Case "style"
                            Me.Style = Me.CreateListStyle(SubNode, Me)

                    End Select

                Next

                For Each A As System.Xml.XmlAttribute In Node.Attributes

                    Select Case A.Name.ToLower

                        Case "source"

                            Me.Source = A.Value

                    End Select

                Next

            End Sub

            ''' <summary>
            ''' Draws the borders, then the header against PrintingItem, then one body entry per
            ''' collection item. Position is the top-left corner of the next part; it moves down by
            ''' the header height, then by the body height for each item. Print needs both header
            ''' and body elements.
            ''' </summary>
            Public Overrides Sub Print(e As Printing.PrintPageEventArgs)

                Dim Position As New Point(Me.X, Me.Y)

                If Style IsNot Nothing Then

                    PrintBorder(Style, Position, e)

                End If

                For Each Element In Me.Header.Elements

                    PrintElement(Element, LegacyPrintController.PrintingItem, Position, e)

                Next

                Position = New Point(Position.X, Position.Y + Me.Header.Height)

                ' The header separator spans the list's width directly below the header.
                If Style IsNot Nothing AndAlso Style.HeaderSeparator IsNot Nothing Then

                    Using Pen As New System.Drawing.Pen(System.Drawing.Color.Black, Style.HeaderSeparator.Width)
                        e.Graphics.DrawLine(Pen, Position, New Point(Position.X + Me.Width, Position.Y))
                    End Using

                End If

                Dim Collection = LegacyPrintController.CollectionResolver.Resolve(LegacyPrintController.PrintingItem, Me.Source)

                For Each Item As IExportable In Collection

                    For Each El In Me.Body.Elements

                        PrintElement(El, Item, Position, e)

                    Next

                    Position = New Point(Position.X, Position.Y + Me.Body.Height)

                    ' Body separators go only between entries, so none follows the last item. The
                    ' test compares references against the collection's last element.
                    If Item IsNot Collection.Last Then

                        If Style IsNot Nothing AndAlso Style.BodySeparator IsNot Nothing Then

                            Using Pen As New System.Drawing.Pen(System.Drawing.Color.Black, Style.BodySeparator.Width)
                                e.Graphics.DrawLine(Pen, Position, New Point(Position.X + Me.Width, Position.Y))
                            End Using

                        End If

                    End If

                Next

            End Sub

            ''' <summary>
            ''' Header height plus one body height per item, with the collection resolved on every
            ''' call. Example: a header of 25, a body of 18 and four items give 97.
            ''' </summary>
            Public Overrides Function GetHeight() As Integer

                Dim Collection = LegacyPrintController.CollectionResolver.Resolve(LegacyPrintController.PrintingItem, Me.Source)

                Return Me.Header.Height + (Collection.Count * Me.Body.Height)

            End Function

            ''' <summary>
            ''' Builds a template line from start, end and width. Each point needs exactly two
            ''' numbers and is stored as read, without adding a parent offset.
            ''' </summary>
            Private Function CreateLine(Node As System.Xml.XmlNode, Parent As Template.INode) As Template.Line

                Dim Result As New Template.Line With {.Parent = Parent}

                For Each A As System.Xml.XmlAttribute In Node.Attributes

                    Select Case A.Name.ToLower

                        Case "start"

                            Dim Numbers As MatchCollection = Regex.Matches(A.Value, "[0-9]+")

                            If Numbers.Count = 2 Then

                                Result.StartPoint = New Point(Numbers(0).Value, Numbers(1).Value)

                            End If

                        Case "end"

                            Dim Numbers As MatchCollection = Regex.Matches(A.Value, "[0-9]+")

                            If Numbers.Count = 2 Then

                                Result.EndPoint = New Point(Numbers(0).Value, Numbers(1).Value)

                            End If

                        Case "width"

                            Result.Width = A.Value

                    End Select

                Next

                Return Result

            End Function

            ''' <summary>
            ''' Reads the font attributes and height of a header or body item, then its text and
            ''' line children, each with the item as parent for font lookup.
            ''' </summary>
            Private Function CreateListItem(Node As System.Xml.XmlNode, Parent As Template.INode) As Template.ListItem

                Dim Result As New Template.ListItem With {.Parent = Parent}
                Me.ParseFont(Node, Result)

                For Each A As System.Xml.XmlAttribute In Node.Attributes
                    Select Case A.Name.ToLower
                        Case "height"

                            Dim Numbers As MatchCollection = Regex.Matches(A.Value, "[0-9]+")
                            If Numbers.Count = 1 Then Result.Height = Numbers(0).Value

                    End Select
                Next

                For Each N As System.Xml.XmlNode In Node.ChildNodes

                    Select Case N.Name.ToLower

                        Case "text"
                            Result.Elements.Add(CreateText(N, Result))

                        Case "line"
                            Result.Elements.Add(CreateLine(N, Result))

                    End Select

                Next

                Return Result

            End Function

            ''' <summary>
            ''' Collects the optional lines of the list style. Borders are chosen by orientation
            ''' top, left, right or bottom, and separators by header or body. Type and orientation
            ''' are compared in lower case, and other combinations are ignored.
            ''' </summary>
            Private Function CreateListStyle(Node As System.Xml.XmlNode, Parent As Template.INode) As Template.ListStyle

                Dim Result As New Template.ListStyle

                For Each N As System.Xml.XmlNode In Node.ChildNodes

                    Select Case N.Name.ToLower

                        Case "line"

                            Dim Type As String = Nothing
                            Dim Orient As String = Nothing

                            For Each A As System.Xml.XmlAttribute In N.Attributes

                                Select Case A.Name.ToLower

                                    Case "type"
                                        Type = A.Value.ToLower

                                    Case "orientation"
                                        Orient = A.Value.ToLower

                                End Select

                            Next

                            Select Case Type

                                Case "border"

                                    Select Case Orient

                                        Case "top"
                                            Result.TopBorder = CreateListLine(N)

                                        Case "left"
                                            Result.LeftBorder = CreateListLine(N)

                                        Case "right"
                                            Result.RightBorder = CreateListLine(N)

                                        Case "bottom"
                                            Result.BottomBorder = CreateListLine(N)

                                    End Select

                                Case "separator"

                                    Select Case Orient

                                        Case "body"
                                            Result.BodySeparator = CreateListLine(N)

                                        Case "header"
                                            Result.HeaderSeparator = CreateListLine(N)

                                    End Select

                            End Select

                    End Select

                Next

                Return Result

            End Function

            ''' <summary>
            ''' Only the width of a style line is read; a value with other than one number is
            ''' ignored.
            ''' </summary>
            Private Function CreateListLine(Node As System.Xml.XmlNode) As Template.ListLine

                Dim Result As New Template.ListLine

                For Each A As System.Xml.XmlAttribute In Node.Attributes

                    Select Case A.Name.ToLower

                        Case "width"

                            Dim Numbers As MatchCollection = Regex.Matches(A.Value, "[0-9]+")

                            If Numbers.Count = 1 Then

                                Result.Width = Numbers(0).Value

                            End If

                    End Select

                Next

                Return Result

            End Function

            ''' <summary>
            ''' Text values are stored unresolved, and PrintElement resolves them for each item at
            ''' print time. Width stays unset unless given, which decides whether right alignment
            ''' can apply.
            ''' </summary>
            Private Function CreateText(Node As System.Xml.XmlNode, Parent As Template.INode) As Template.Text

                Dim Result As New Template.Text With {.Parent = Parent}
                Me.ParseFont(Node, Result)

                For Each A As System.Xml.XmlAttribute In Node.Attributes

                    Select Case A.Name.ToLower

                        Case "align"

                            Select Case A.Value

                                Case "right"
                                    Result.Align = System.Drawing.StringAlignment.Far

                            End Select

                        Case "position"

                            Dim Numbers As MatchCollection = Regex.Matches(A.Value, "[0-9]+")

                            If Numbers.Count = 2 Then

                                Result.X = Numbers(0).Value
                                Result.Y = Numbers(1).Value

                            End If

                        Case "suffix"

                            Result.Suffix = A.Value

                        Case "value"

                            Result.Value = A.Value

                        Case "width"

                            Dim Numbers As MatchCollection = Regex.Matches(A.Value, "[0-9]+")

                            If Numbers.Count = 1 Then

                                Result.Width = Numbers(0).Value

                            End If

                    End Select

                Next

                Return Result

            End Function

            ''' <summary>
            ''' Builds a new font on each call from family, size and style, each found through the
            ''' parent chain; the caller disposes it.
            ''' </summary>
            Private Function GetFont(Node As Template.INode) As System.Drawing.Font

                Return New System.Drawing.Font(Me.GetFontFamily(Node), Me.GetFontSize(Node), Me.GetFontWeight(Node))

            End Function

            ''' <summary>
            ''' A node with font settings uses its own family when one is set, and otherwise asks
            ''' its parent. The chain ends at this List, whose family name is used. Example: a text
            ''' without a font attribute, inside a body that has none either, takes the list's
            ''' FontFamily.
            ''' </summary>
            Private Function GetFontFamily(Node As Template.INode) As System.Drawing.FontFamily

                If TypeOf Node Is Template.IFont Then

                    Return If(CType(Node, Template.IFont).FontFamily, Me.GetFontFamily(CType(Node, Template.IChildNode).Parent))

                ElseIf TypeOf Node Is PrintableFont Then

                    Return New System.Drawing.FontFamily(CType(Node, PrintableFont).FontFamily)

                Else

                    Return Nothing

                End If

            End Function

            ''' <summary>
            ''' Same lookup for size: a node's own size wins, otherwise the parent's, ending at the
            ''' list's FontSize.
            ''' </summary>
            Private Function GetFontSize(Node As Template.INode) As Single

                If TypeOf Node Is Template.IFont Then

                    With CType(Node, Template.IFont).FontSize

                        Return If(.HasValue, .GetValueOrDefault, Me.GetFontSize(CType(Node, Template.IChildNode).Parent))

                    End With

                ElseIf TypeOf Node Is PrintableFont Then

                    Return CType(Node, PrintableFont).FontSize

                Else

                    Return 0

                End If

            End Function

            ''' <summary>
            ''' Same lookup for style, ending at the list's FontWeight; any other node type gives
            ''' Regular.
            ''' </summary>
            Private Function GetFontWeight(Node As Template.INode) As FontStyle

                If TypeOf Node Is Template.IFont Then

                    With CType(Node, Template.IFont).FontWeight

                        Return If(.HasValue, .GetValueOrDefault, Me.GetFontWeight(CType(Node, Template.IChildNode).Parent))

                    End With

                ElseIf TypeOf Node Is PrintableFont Then

                    Return CType(Node, PrintableFont).FontWeight

                Else

                    Return System.Drawing.FontStyle.Regular

                End If

            End Function

            ''' <summary>
            ''' Reads fontsize (converted implicitly to a number), font (a family name) and
            ''' fontweight into a template node. Attributes that are not given stay unset, so the
            ''' lookups above fall back to the parent.
            ''' </summary>
            Private Sub ParseFont(Node As System.Xml.XmlNode, Result As Template.IFont)

                For Each A As System.Xml.XmlAttribute In Node.Attributes

                    Select Case A.Name.ToLower

                        Case "fontsize"

                            Result.FontSize = A.Value

                        Case "font"

                            Result.FontFamily = New System.Drawing.FontFamily(A.Value)

                        Case "fontweight"

                            Select Case A.Value.ToLower

                                Case "bold"
                                    Result.FontWeight = FontStyle.Bold

                                Case "italic"
                                    Result.FontWeight = FontStyle.Italic

                                Case "normal"
                                    Result.FontWeight = FontStyle.Regular

                            End Select

                    End Select

                Next

            End Sub

            ''' <summary>
            ''' Draws one template text for Item at ParentPosition plus the text's own offset. The
            ''' value is resolved against Item, so header texts use PrintingItem and body texts use
            ''' the current collection item.
            ''' </summary>
            Private Sub PrintElement(Node As Template.Text, Item As IExportable, ParentPosition As Point, e As Printing.PrintPageEventArgs)

                Dim PrintFont As System.Drawing.Font = Me.GetFont(Node)
                Dim PrintText As String = LegacyPrintController.TextResolver.Resolve(Node.Value, Item) & Node.Suffix
                Dim PrintPoint As PointF
                Dim PrintSize As SizeF
                Dim MS As SizeF = e.Graphics.MeasureString(PrintText, PrintFont)

                ' Right alignment needs a width: the right edge goes to the parent position plus
                ' the text's X and Width. Example: parent X 40, text X 10, width 100 and a string
                ' 30 wide start at 120. Without a width, the text starts at its offset in a box
                ' the size of the whole list.
                If Node.Align = System.Drawing.StringAlignment.Far AndAlso Node.Width IsNot Nothing Then

                    PrintPoint = New PointF(((ParentPosition.X + Node.X) + Node.Width) - MS.Width, ParentPosition.Y + Node.Y)
                    PrintSize = MS

                Else

                    PrintPoint = New PointF(ParentPosition.X + Node.X, ParentPosition.Y + Node.Y)
                    PrintSize = New SizeF(Me.Width, Me.Height)

                End If

                e.Graphics.DrawString(PrintText, PrintFont, System.Drawing.Brushes.Black, New RectangleF(PrintPoint, PrintSize), New StringFormat(StringFormatFlags.NoWrap))
                ' GetFont built this font for this call alone, so it is released here.
                PrintFont.Dispose()

            End Sub

            ''' <summary>
            ''' Draws the outer border lines of the list. Left, right and bottom use GetHeight, so
            ''' they follow the content height rather than the declared Height, and each call
            ''' resolves the collection again.
            ''' </summary>
            Private Sub PrintBorder(Node As Template.ListStyle, ParentPosition As Point, e As Printing.PrintPageEventArgs)

                If Node.TopBorder IsNot Nothing Then

                    Using Pen As New System.Drawing.Pen(System.Drawing.Color.Black, Node.TopBorder.Width)
                        e.Graphics.DrawLine(Pen, ParentPosition, New Point(ParentPosition.X + Me.Width, ParentPosition.Y))
                    End Using

                End If

                If Node.LeftBorder IsNot Nothing Then

                    Using Pen As New System.Drawing.Pen(System.Drawing.Color.Black, Node.LeftBorder.Width)
                        e.Graphics.DrawLine(Pen, ParentPosition, New Point(ParentPosition.X, ParentPosition.Y + Me.GetHeight()))
                    End Using

                End If

                If Node.RightBorder IsNot Nothing Then

                    Using Pen As New System.Drawing.Pen(System.Drawing.Color.Black, Node.RightBorder.Width)
                        e.Graphics.DrawLine(Pen, New Point(ParentPosition.X + Me.Width, ParentPosition.Y), New Point(ParentPosition.X + Me.Width, ParentPosition.Y + Me.GetHeight()))
                    End Using

                End If

                If Node.BottomBorder IsNot Nothing Then

                    Using Pen As New System.Drawing.Pen(System.Drawing.Color.Black, Node.BottomBorder.Width)
                        e.Graphics.DrawLine(Pen, New Point(ParentPosition.X, ParentPosition.Y + Me.GetHeight()), New Point(ParentPosition.X + Me.Width, ParentPosition.Y + Me.GetHeight()))
                    End Using

                End If

            End Sub

        End Class


    End Class

#End Region

End Namespace
