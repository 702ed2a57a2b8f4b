''' <summary>
''' Builds a branded HTML report on disk one fragment at a time. The constructor stores the target
''' path and branding, then CreateHTMLDocument creates or truncates the file and writes the head and
''' a style sheet whose colours come from the clsBranding object. Every other method reopens the
''' same file in append mode, writes one fragment and closes it again, so no handle is held between
''' calls and the file holds fragments in exactly the order the methods are called. Each Boolean
''' method catches any exception and reports it only as a False return.
''' </summary>
Public Class clsHTMLOutput
    'Responsible for iteratively assembling a custom, branded HTML document

    Public HTMLFilename As String
    ''' <summary>
    ''' Read on every write of styles, header and footer; colour properties are expected as bare hex
    ''' digits because the code adds the leading '#' itself.
    ''' </summary>
    Public HTMLBranding As clsBranding

    ''' <summary>
    ''' The file is created at once, so merely constructing the object overwrites any existing file
    ''' at HTMLFilenameIn. The Boolean from CreateHTMLDocument is not checked here, and PopUpSupport
    ''' is used only for this first write and is not stored.
    ''' </summary>
    Public Sub New(ByVal HTMLFilenameIn As String, ByVal HTMLBrandingIn As clsBranding, ByVal PopUpSupport As Boolean)
        'Initialize the object, create HTML file
        HTMLFilename = HTMLFilenameIn
        HTMLBranding = HTMLBrandingIn

        'Create the file
        CreateHTMLDocument(PopUpSupport)
    End Sub

    ''' <summary>
    ''' FileMode.Create truncates an existing file, so calling this after content has been appended
    ''' discards all of it and starts again; only the colours and the optional pop-up script vary
    ''' between runs.
    ''' </summary>
    Public Function CreateHTMLDocument(ByVal PopUpSupport As Boolean) As Boolean
        'Create HTML file with correct style sheet based on given branding information
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Create)
            Dim SW As New System.IO.StreamWriter(FS)
            'Header
            SW.WriteLine("<html>")
            SW.WriteLine("<head>")
            SW.WriteLine("<title>Dordalin Rex</title>")
            ' With PopUpSupport the script is referenced by an absolute local path built from the
            ' application's folder plus Resources\overlib.js.
            If PopUpSupport = True Then SW.WriteLine("<script type='text/javascript' src='" & My.Application.Info.DirectoryPath & "\Resources\overlib.js'><!-- overLIB (c) Erik Bosrup --></script>")
            SW.WriteLine("</head>")
            'Style Sheets
            SW.WriteLine("<style type='text/css'><!--")
            ' With BackgroundColor = "336699" this emits body {background-color: #336699;},
            ' showing why the branding value must not carry its own '#'.
            SW.WriteLine("body {background-color: #" & HTMLBranding.BackgroundColor & ";}")
            ' All four link states share NormalTextColor and stay underlined, so visited and
            ' hovered links look the same as unvisited ones.
            SW.WriteLine("a:link {color: #" & HTMLBranding.NormalTextColor & ";text-decoration: underline;}")
            SW.WriteLine("a:visited {color: #" & HTMLBranding.NormalTextColor & ";text-decoration: underline;}")
            SW.WriteLine("a:hover {color: #" & HTMLBranding.NormalTextColor & ";text-decoration: underline;}")
            SW.WriteLine("a:active {color: #" & HTMLBranding.NormalTextColor & ";text-decoration: underline;}")

            ' The heading classes differ only in size and colour; the font list is repeated in
            ' every class rather than inherited from body.
            SW.WriteLine(".largeHeading {font-size: x-large; color: #" & HTMLBranding.LargeHeadingColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif;}")
            SW.WriteLine(".mediumHeading {font-size: large; color: #" & HTMLBranding.MediumHeadingColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif;}")
            SW.WriteLine(".smallHeading {font-size: medium; color: #" & HTMLBranding.SmallHeadingColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif;}")

            ' Normal, bold, right-aligned and centred text classes all take NormalTextColor, while
            ' the smaller sizes below take SmallTextColor.
            SW.WriteLine(".normalText {vertical-align: top; font-size: small; color: #" & HTMLBranding.NormalTextColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif;}")
            SW.WriteLine(".normalTextBold {vertical-align: top; font-weight: bold; font-size: small; color: #" & HTMLBranding.NormalTextColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif;}")
            SW.WriteLine(".rightText {vertical-align: top; text-align: right; font-size: small; color: #" & HTMLBranding.NormalTextColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif;}")
            SW.WriteLine(".centerText {text-align: center; font-size: small; color: #" & HTMLBranding.NormalTextColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif;}")
            SW.WriteLine(".smallText {vertical-align: top; font-size: x-small; color: #" & HTMLBranding.SmallTextColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif;}")
            SW.WriteLine(".smallTextBold {vertical-align: top; font-weight: bold; font-size: x-small; color: #" & HTMLBranding.SmallTextColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif;}")
            SW.WriteLine(".extraSmallText {vertical-align: top; font-size: xx-small; color: #" & HTMLBranding.SmallTextColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif;}")

            ' Table heading cells get a thin right border in SmallHeadingColor to separate
            ' columns; the Section variant adds a matching top border as well.
            SW.WriteLine(".tableHeading {font-weight: bold; border-right-style: solid; border-right-width: thin; border-right-color: #" & HTMLBranding.SmallHeadingColor & "; vertical-align: top; color: #" & HTMLBranding.TableHeadingTextColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif; background-color:#" & HTMLBranding.TableHeadingBackgroundColor & "}")
            SW.WriteLine(".tableHeadingSection {font-weight: bold; border-top-style: solid; border-top-width: thin; border-top-color: #" & HTMLBranding.SmallHeadingColor & "; border-right-style: solid; border-right-width: thin; border-right-color: #" & HTMLBranding.SmallHeadingColor & "; vertical-align: top; color: #" & HTMLBranding.TableHeadingTextColor & "; font-family: Calibri, Corbel, Tahoma, Arial, Helvetica, sans-serif; background-color:#" & HTMLBranding.TableHeadingBackgroundColor & "}")
            ' Blank cells take the page background colour so they blend into the page.
            SW.WriteLine(".tableBlank {vertical-align: top; background-color:#" & HTMLBranding.BackgroundColor & "}")
            SW.WriteLine("--></style>")

            ' The hidden, absolutely positioned overDiv is written only when the script is
            ' included; the overlib script draws its pop-ups into an element with this id.
            If PopUpSupport = True Then SW.WriteLine("<div id='overDiv' style='position:absolute; visibility:hidden; z-index:1000;'></div>")

            ' Closing the writer flushes its buffer to the file and releases the handle so the
            ' next append can reopen it; the following FS.Close is harmless.
            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            ' Any I/O error, such as an invalid path or a locked file, is swallowed; the False
            ' result is the only signal.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Width is a percentage of the page: Width 80, Border 0, CellPadding 2, CellSpacing 0 gives
    ''' &lt;table width='80%' border='0' cellpadding='2' cellspacing='0'&gt;. The table stays open
    ''' until EndTable, so rows from TableRecord in between land inside it.
    ''' </summary>
    Public Function StartTable(ByVal Width As Integer, ByVal Border As Integer, ByVal CellPadding As Integer, ByVal CellSpacing As Integer) As Boolean
        'Start an HTML table
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)
            'Header
            SW.WriteLine("<table width='" & Width & "%' border='" & Border & "' cellpadding='" & CellPadding & "' cellspacing='" & CellSpacing & "'>")
            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Nothing records whether StartTable was called, so pairing the two calls is up to the caller.
    ''' </summary>
    Public Function EndTable() As Boolean
        'End an HTML table
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)
            SW.WriteLine("</table>")
            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Content must already be the row's cells, for example "&lt;td
    ''' class='normalText'&gt;C:&lt;/td&gt;&lt;td class='rightText'&gt;120&lt;/td&gt;", because only
    ''' the &lt;tr&gt; wrapper is added and the text is written unescaped.
    ''' </summary>
    Public Function TableRecord(ByVal Content As String) As Boolean
        'Create a table row
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)
            SW.WriteLine("<tr>" & Content & "</tr>")
            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends the closing tags, so it belongs last; anything appended afterwards lands after
    ''' &lt;/html&gt;.
    ''' </summary>
    Public Function CloseHTMLDocument() As Boolean
        'Write footer data
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)
            SW.WriteLine("</body>")
            SW.WriteLine("</html>")
            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each part is optional: an empty header string or logo path skips that element, and because
    ''' VB string comparison treats Nothing as empty, an unset value is skipped as well.
    ''' </summary>
    Public Function CreateHTMLHeader() As Boolean
        'Create HTML file header (based on given branding information)
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)

            'Does the branding specify an HTML header?
            If HTMLBranding.HTMLHeader <> "" Then SW.WriteLine("<div align='center'><p class='smallText'>" & HTMLBranding.HTMLHeader & "</p></div>")

            'Does the branding specify a logo image?
            If HTMLBranding.LogoImagePath <> "" Then
                ' LogoAlignLeft picks the side; False puts the logo on the right.
                If HTMLBranding.LogoAlignLeft = True Then
                    SW.WriteLine("<div align='left'><img src='" & HTMLBranding.LogoImagePath & "' /></div>")
                Else
                    SW.WriteLine("<div align='right'><img src='" & HTMLBranding.LogoImagePath & "' /></div>")
                End If
            End If

            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same rule as the header text: centred, in the smallText class, written only when HTMLFooter
    ''' is not empty, with the branding string inserted as raw HTML.
    ''' </summary>
    Public Function CreateHTMLFooter() As Boolean
        'Create HTML file footer (based on given branding information)
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)

            'Does the branding specify an HTML footer?
            If HTMLBranding.HTMLFooter <> "" Then SW.WriteLine("<div align='center'><p class='smallText'>" & HTMLBranding.HTMLFooter & "</p></div>")

            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unlike the other text methods, no paragraph or class is added, so Content can be any HTML
    ''' fragment, such as a cell or a line break.
    ''' </summary>
    Public Function PlainText(ByVal Content As String) As Boolean
        'Write given content into HTML file as plain text
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)

            'Content
            SW.WriteLine(Content)

            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Wrapped in a paragraph with the normalText class from the style sheet; Content is not
    ''' HTML-encoded, so any markup in it is rendered.
    ''' </summary>
    Public Function NormalText(ByVal Content As String) As Boolean
        'Write given content into HTML file, in a paragraph, as 'normal' text
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)

            'Content
            SW.WriteLine("<p class='normalText'>" & Content & "</p>")

            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The smallText class is x-small in SmallTextColor, the same class used for the branded header
    ''' and footer lines.
    ''' </summary>
    Public Function SmallText(ByVal Content As String) As Boolean
        'Write given content into HTML file, in a paragraph, as 'small' text
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)

            'Content
            SW.WriteLine("<p class='smallText'>" & Content & "</p>")

            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses the largeHeading class (x-large, LargeHeadingColor); like the other heading methods it
    ''' emits a styled paragraph rather than a heading element.
    ''' </summary>
    Public Function LargeHeading(ByVal Content As String) As Boolean
        'Write a large heading
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)

            'Content
            SW.WriteLine("<p class='largeHeading'>" & Content & "</p>")

            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same pattern with the mediumHeading class (large, MediumHeadingColor).
    ''' </summary>
    Public Function MediumHeading(ByVal Content As String) As Boolean
        'Write a medium-sized heading
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)

            'Content
            SW.WriteLine("<p class='mediumHeading'>" & Content & "</p>")

            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same pattern with the smallHeading class (medium, SmallHeadingColor), whose colour also
    ''' draws the table heading borders.
    ''' </summary>
    Public Function SmallHeading(ByVal Content As String) As Boolean
        'Write a small heading
        Try
            Dim FS As New System.IO.FileStream(HTMLFilename, IO.FileMode.Append)
            Dim SW As New System.IO.StreamWriter(FS)

            'Content
            SW.WriteLine("<p class='smallHeading'>" & Content & "</p>")

            SW.Close()
            FS.Close()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
