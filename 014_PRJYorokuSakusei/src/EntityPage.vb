''' <summary>
''' Holds one Entities collection per form page, creating three at construction, and writes them to
''' XML page by page, each entity nested under its page's tag.
''' </summary>
Public Class EntityPage : Inherits List(Of Entities)

#Region "Constructor"
    ''' <summary>
    ''' 帳票が３ページありますよ的な
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Call Me.Add(New Entities)
        Call Me.Add(New Entities)
        Call Me.Add(New Entities)
    End Sub
#End Region

#Region "Method"

#Region "SaveXML"
    ''' <summary>
    ''' pageごとにSaveXMLコール
    ''' </summary>
    ''' <param name="xml"></param>
    ''' <remarks></remarks>
    Public Sub SaveXML(xml As YorokuXml)
        For intPage As Integer = 0 To Me.Count - 1
            ' Pages are saved in list order, index 0 first.
            Call SaveXML(xml, intPage)
        Next intPage

    End Sub

    ''' <summary>
    ''' Pageのにsave処理
    ''' </summary>
    ''' <param name="xml"></param>
    ''' <param name="intIndex"></param>
    ''' <remarks></remarks>
    Private Sub SaveXML(xml As YorokuXml, intIndex As Integer)
        ' Each page gets an "EntityPage" tag carrying its index, and every entity of that page
        ' writes itself beneath that node.
        Dim ndPage As System.Xml.XmlNode = xml.WriteTag(Nothing, "EntityPage", intIndex)
        For intEntite As Integer = 0 To Me(intIndex).Count - 1
            Call Me(intIndex)(intEntite).SaveXML(xml, ndPage)
        Next intEntite
    End Sub
#End Region

#End Region

End Class
