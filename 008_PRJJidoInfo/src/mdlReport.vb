Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 帳票(R_Ichiran, R_KihonInfo)の部品。位置と大きさはインチ、文字の大きさはポイント。
''' </summary>
Friend Module mdlReport

    ''' <summary>見出し欄の背景色</summary>
    Friend ReadOnly 見出し色 As Color = Color.FromArgb(231, 236, 230)

    ''' <summary>固定の文字(枠付きは表の見出し)</summary>
    Friend Function RptLabel(ByVal text As String, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single,
                             Optional ByVal border As Boolean = True, Optional ByVal size As Single = 9.0F,
                             Optional ByVal bold As Boolean = False, Optional ByVal align As TextAlignment = TextAlignment.Center) As Label
        ' The font is always ＭＳ ゴシック at the given point size, bold only when requested, and the
        ' text is vertically centered.
        Dim lbl As New Label With {.Text = text, .Left = x, .Top = y, .Width = w, .Height = h, .Alignment = align,
                                   .VerticalAlignment = VerticalTextAlignment.Middle,
                                   .Font = New Font("ＭＳ ゴシック", size, If(bold, FontStyle.Bold, FontStyle.Regular))}
        ' Bordered labels are table headings, so they also get the heading color. R_KihonInfo
        ' resets BackColor to Transparent where it wants only the border.
        If border Then
            lbl.Border.Style = BorderLineStyle.Solid
            lbl.BackColor = 見出し色
        End If
        Return lbl
    End Function

    ''' <summary>データの列 field の値</summary>
    Friend Function RptField(ByVal field As String, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single,
                             Optional ByVal border As Boolean = True, Optional ByVal align As TextAlignment = TextAlignment.Left,
                             Optional ByVal size As Single = 9.0F) As TextBox
        ' DataField binds the box to the data column of that name, and the control name is "txt"
        ' plus the field name. Boxes taller than 0.35 inch, such as the 1.6-inch memo, align text
        ' to the top so wrapped lines start at the top; shorter boxes center it.
        Dim txt As New TextBox With {.Name = "txt" & field, .DataField = field, .Left = x, .Top = y, .Width = w, .Height = h,
                                     .Alignment = align, .VerticalAlignment = If(h > 0.35F, VerticalTextAlignment.Top, VerticalTextAlignment.Middle),
                                     .Font = New Font("ＭＳ ゴシック", size)}
        ' Without a border, only the text is drawn, as in the output-info field beside a report
        ' title.
        If border Then txt.Border.Style = BorderLineStyle.Solid
        Return txt
    End Function

End Module
