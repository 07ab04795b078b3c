Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 名簿の帳票(R_JidoMeibo, R_JidoMeibo9, R_JidoMeibo1)が使う部品。位置と大きさはインチ、文字はポイント。
''' </summary>
Friend Module mdlReportParts

    ''' <summary>
    ''' Every TextBox, Label and frame on the rosters uses this font, so changing it changes all
    ''' three reports.
    ''' </summary>
    Friend Const 帳票フォント As String = "ＭＳ ゴシック"

    ''' <summary>列 dataField の値を出す TextBox。罫線は引かない。</summary>
    Friend Function 項目(ByVal dataField As String, ByVal left As Single, ByVal top As Single, ByVal width As Single, ByVal height As Single,
                         ByVal size As Single, ByVal align As TextAlignment) As TextBox
        ' Each TextBox is named "txt" plus its data field, so a field used twice in one section
        ' gives two controls with the same name. Text is centred vertically in its box.
        Return New TextBox With {.Name = "txt" & dataField, .DataField = dataField,
                                 .Left = left, .Top = top, .Width = width, .Height = height,
                                 .Font = New Font(帳票フォント, size), .Alignment = align,
                                 .VerticalAlignment = VerticalTextAlignment.Middle}
    End Function

    ''' <summary>罫線で囲んだ枠(text は見出し。空なら枠だけ)。</summary>
    Friend Function 枠(ByVal text As String, ByVal left As Single, ByVal top As Single, ByVal width As Single, ByVal height As Single,
                      Optional ByVal size As Single = 9.0F) As Label
        ' The text is centred both ways in the frame. A solid border on all sides makes
        ' side-by-side frames form the grid.
        Dim lbl As New Label With {.Text = text, .Left = left, .Top = top, .Width = width, .Height = height,
                                   .Font = New Font(帳票フォント, size), .Alignment = TextAlignment.Center,
                                   .VerticalAlignment = VerticalTextAlignment.Middle}
        lbl.Border.Style = BorderLineStyle.Solid
        Return lbl
    End Function

    ''' <summary>組の終わり(intKeisen = "1")に引く太線。Detail の Format で出し入れする。</summary>
    Friend Function 組の区切り(ByVal width As Single, ByVal y As Single) As Line
        ' The line runs the full print width at height y, normally the row height, so it lies on
        ' the row's bottom border. It starts hidden, and each report's Detail_Format shows it.
        Return New Line With {.Name = "lnKeisen", .X1 = 0, .Y1 = y, .X2 = width, .Y2 = y, .LineWeight = 2.25F, .Visible = False}
    End Function

End Module
