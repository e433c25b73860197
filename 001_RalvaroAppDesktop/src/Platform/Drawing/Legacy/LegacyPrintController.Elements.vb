Namespace Platform.Drawing.Legacy

    Partial Friend Class LegacyPrintController

        Partial Private Class PrintableFont

            ''' <summary>
            ''' Takes the parent's position, font and alignment; the element's own attributes
            ''' (font, fontsize, fontweight, align) override them.
            ''' </summary>
            Public Sub New(ByRef Node As System.Xml.XmlNode, ByRef Parent As PrintableFont)
                MyBase.New(Node, Parent)
                Me.FontFamily = Parent.FontFamily
                Me.FontSize = Parent.FontSize
                Me.FontWeight = Parent.FontWeight
                Me.Align = Parent.Align
                If Node Is Nothing Then Return

                For Each A As System.Xml.XmlAttribute In Node.Attributes
                    Select Case A.Name.ToLower
                        Case "font"
                            Me.FontFamily = A.Value
                        Case "fontsize"
                            Single.TryParse(A.Value, Me.FontSize)
                        Case "fontweight"
                            Select Case A.Value.ToLower
                                Case "bold"
                                    Me.FontWeight = FontStyle.Bold
                                Case "italic"
                                    Me.FontWeight = FontStyle.Italic
                                Case "normal"
                                    Me.FontWeight = FontStyle.Regular
                            End Select
                        Case "align"
                            If A.Value = "right" Then Me.Align = StringAlignment.Far
                    End Select
                Next
            End Sub

        End Class

        Partial Private Class Text

            ''' <summary>
            ''' A text already resolved (a table cell), placed and styled like its parent.
            ''' </summary>
            Public Sub New(Value As String, ByRef Parent As PrintableFont)
                MyBase.New(Nothing, Parent)
                Me.Value = Value
            End Sub

        End Class

        Partial Private Class Page

            ''' <summary>
            ''' The page element is the root: its parent is a blank area with the default font.
            ''' </summary>
            Public Sub New(ByRef Node As System.Xml.XmlNode)
                MyBase.New(Node, New PrintableFont)
            End Sub

        End Class

        Partial Private Class Image

            ''' <summary>
            ''' The source attribute names one of the owner's images (logo, signature).
            ''' </summary>
            Public Sub New(ByRef Node As System.Xml.XmlNode, ByRef Parent As PrintablePosition)
                MyBase.New(Node, Parent)
                For Each A As System.Xml.XmlAttribute In Node.Attributes
                    If A.Name.ToLower = "source" Then
                        Me.Source = New Global.Ralvaro.Platform.ImageResolver(DirectCast(Database, Global.Ralvaro.Platform.Database.Context)).Resolve(A.Value)
                    End If
                Next
            End Sub

        End Class

    End Class

End Namespace
