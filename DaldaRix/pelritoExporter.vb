' Converts the reduced points of a survey job file (.jxl, JobXML) to an MX input file (.INP, GENIO).
Public Class pelritoExporter

    Public Sub GoConvertToINP(ByVal sSource As String, ByVal sDest As String)
        Dim doc As New XmlDocument
        Dim sCode As String = ""
        Dim sLevel As String
        ' The line that ends the string in progress; Nothing until the first point.
        Dim sEndOfString As String = Nothing

        doc.Load(sSource)
        Using writer As New StreamWriter(sDest, False)
            writer.WriteLine("MOSS")
            writer.WriteLine("GENIO " & Path.GetFileNameWithoutExtension(sSource))
            writer.WriteLine("001FORMAT(3F14.3)")
            writer.WriteLine("003,ORDR,4=1,1,2,3")

            ' Each run of consecutive points with the same code is one string.
            For Each point As XmlNode In doc.SelectNodes("/JOBFile/Reductions/Point")
                If sEndOfString Is Nothing OrElse point("Code").InnerText <> sCode Then
                    If sEndOfString IsNot Nothing Then writer.WriteLine(sEndOfString)
                    sCode = point("Code").InnerText
                    writer.WriteLine("080," & Left(sCode, 4).ToUpperInvariant())
                End If
                sLevel = Number(point("Grid")("Elevation"))
                writer.WriteLine(Number(point("Grid")("East")) & Number(point("Grid")("North")) & sLevel)
                sEndOfString = Fixed(0) & Fixed(0) & sLevel
            Next

            If sEndOfString IsNot Nothing Then writer.WriteLine(sEndOfString)
            writer.WriteLine("999")
            writer.WriteLine("FINISH")
        End Using
    End Sub

    ' The element's number, or -999 (MX's null level) where it is empty or absent.
    Private Shared Function Number(ByVal node As XmlNode) As String
        If node Is Nothing OrElse node.InnerText.Trim() = "" Then Return Fixed(-999)
        Return Fixed(Double.Parse(node.InnerText, CultureInfo.InvariantCulture))
    End Function

    ' Right-aligned in 14 characters with 3 decimals and a '.' decimal point.
    Private Shared Function Fixed(ByVal dValue As Double) As String
        Return dValue.ToString("0.000", CultureInfo.InvariantCulture).PadLeft(14)
    End Function

End Class
