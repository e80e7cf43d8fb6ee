' Stand-in for the video site the program talks to: the catalogue (catalogue.txt next to the
' assembly) and the pages built from it for each request.
Namespace SiteStub
Public Class Video
    Public Id, Title, Author, Published, Rating, Description As String, Views As Long, Formats As String(), Restricted As Boolean
    Public Shared ReadOnly All As List(Of Video) = Load() ' catalogue entries in file order

    Private Shared Function Load() As List(Of Video)
        Dim file = {Path.GetDirectoryName(GetType(Video).Assembly.Location), AppDomain.CurrentDomain.BaseDirectory} _
            .Select(Function(d) Path.Combine(d, "catalogue.txt")).First(Function(f) IO.File.Exists(f))
        Return IO.File.ReadAllLines(file).Where(Function(l) Not l.StartsWith("#")).Select(Function(l) l.Split(vbTab(0))).Where(Function(f) f.Length >= 9) _
            .Select(Function(f) New Video With {.Id = f(0), .Title = f(1), .Author = f(2), .Published = f(3), .Views = CLng(f(4)), .Rating = f(5),
                    .Description = f(6), .Formats = f(7).Split(","c), .Restricted = f(8).Trim() = "1"}).ToList()
    End Function

    Public Shared Function Find(id As String) As Video
        Return All.FirstOrDefault(Function(v) v.Id = id)
    End Function

    ' non-restricted entries whose title or description contains any word of the phrase
    Public Shared Function Search(phrase As String) As List(Of Video)
        Dim words = phrase.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Return All.Where(Function(v) Not v.Restricted AndAlso
            words.Any(Function(w) (v.Title & " " & v.Description).IndexOf(w, StringComparison.OrdinalIgnoreCase) >= 0)).ToList()
    End Function
End Class

Friend Module Pages
    Private Function H(s As String) As String
        Return WebUtility.HtmlEncode(s)
    End Function

    Private Function Thumb(id As String) As String
        Return "http://i.ytimg.com/vi/" & id & "/default.jpg"
    End Function

    Function Watch(v As Video) As String
        Dim rows = {"240", "360", "720", "4", "3", "128"}.Where(Function(f) v.Formats.Contains(f)) _
            .Select(Function(f) f & "|http://www.youtube.com/get_video?video_id=" & v.Id & "&fmt=" & f)
        Dim sb As New StringBuilder("<html><head><TITLE>" & H(v.Title) & "</TITLE>" & vbLf &
            "<meta name=""video_id"" content=""" & v.Id & """>" & vbLf & "<link rel=""image_src"" href=""" & Thumb(v.Id) & """></head><body>" & vbLf &
            "<span class=""author"">" & H(v.Author) & "</span> <span class=""published"">" & H(v.Published) & "</span>" & vbLf &
            "<span class=""views"">" & v.Views & "</span> <span class=""rating"">" & H(v.Rating) & "</span>" & vbLf &
            "<div class=""description"">" & H(v.Description) & "</div>" & vbLf & "<span>GetDownloadLink~" & H(v.Title) & "</span>" & vbLf &
            "<object><FORM TARGET=" & Uri.EscapeDataString(String.Concat(rows.Select(Function(r) r & "<BR>"))) & "<PARAM NAME=""movie""></object>" & vbLf)
        For Each o In Video.All.Where(Function(x) x.Id <> v.Id AndAlso Not x.Restricted)
            sb.Append("<script>videoTitle.value = &quot;<span dir=""ltr"">" & H(o.Title) & "</span> <img src=""" & Thumb(o.Id) &
                      """> <a href=""http://www.youtube.com/watch?v=" & o.Id & """>" & H(o.Title) & "</a>&quot; , videoSizes</script>" & vbLf)
        Next
        Return sb.Append("</body></html>").ToString()
    End Function

    Function List(heading As String, items As IEnumerable(Of Video)) As String
        Dim sb As New StringBuilder("<html><head><title>" & heading & "</title></head><body><h1>" & heading & "</h1>" & vbLf)
        For Each v In items
            sb.Append("<div class=mvi><a href=""http://www.youtube.com/watch?v=" & v.Id & """><img src=""" & Thumb(v.Id) & """></a></div>" &
                      "<div class=mvc><a href=""/watch?v=" & v.Id & """>" & H(v.Title) & "</a><span class=rating title=""" & H(v.Title) & " - " & v.Views &
                      " views"">*</span> View videos by <a href=""/videos?b=" & H(v.Author) & """>" & H(v.Author) & "</a></div>" & vbLf)
        Next
        Return sb.Append("</body></html>").ToString()
    End Function

    ''' <summary>
    ''' The address ends in default.jpg, but this stub answers it with a 120x90 PNG of one flat
    ''' colour taken from the id, where the real site sends a JPEG still from the video.
    ''' </summary>
    Function Thumbnail(id As String) As Byte() ' 120x90 PNG in a colour computed from the id
        Dim c = Server.Hash(id)
        Using bmp As New Bitmap(120, 90), g = Graphics.FromImage(bmp), ms As New MemoryStream
            g.Clear(Color.FromArgb(CInt(c And 255), CInt((c >> 8) And 255), CInt((c >> 16) And 255)))
            bmp.Save(ms, Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function
End Module
End Namespace
