' Shared helpers: reflection-based get and set of nested properties named by a dotted path, and
' removal of a named format from six tables plus its XML file. DeleteSyoshiki runs every delete in
' one transaction and commits before touching the file. On any database failure it rolls back and
' rethrows, so the file is kept.
Option Compare Text

Public Module mdlCommon
    Public Sub InitializeGlobal()

    End Sub

    ''' <summary>
    ''' オブジェクトのプロパティを取得します。
    ''' </summary>
    ''' <param name="target">データソース</param>
    ''' <param name="prmProperty">プロパティ(.で連結)</param>
    Public Function GetProperty(ByVal target As Object, ByVal prmProperty As String) As Object

        ' Each dot-separated name is read in turn. A step that throws passes its error to the
        ' caller.
        Dim props As String() = prmProperty.Split(".")
        ' Each name is read on the result of the previous one. For "A.B", target.A is read, then B
        ' on that value. A Nothing part way returns Nothing without reading further.
        Dim _target As Object = target
        For Each prop As String In props
            Try
                ' The property is looked up on the runtime type of the current value, with no
                ' arguments.
                _target = _target.GetType().InvokeMember(prop, System.Reflection.BindingFlags.GetProperty, Nothing, _target, New Object() {})
                If _target Is Nothing Then Return _target
            Catch ex As Exception
                Throw
            End Try
        Next

        Return _target
    End Function

    ''' <summary>
    ''' オブジェクトのプロパティを設定します。
    ''' </summary>
    ''' <param name="target">データソース</param>
    ''' <param name="prmProperty">プロパティ(.で連結)</param>
    ''' <param name="prmValue">設定値</param>
    Public Sub SetProperty(ByVal target As Object, ByVal prmProperty As String, ByVal prmValue As Object)

        Dim props As String() = prmProperty.Split(".")
        Dim _target As Object = target
        Dim i As Integer
        ' The loop stops one name short, so it reaches the owner of the last property. For
        ' "A.B.C", A and then B are read, and C is set on B. A Nothing on the way makes the sub
        ' exit without setting anything.
        For i = 0 To props.Length - 2
            Try
                _target = _target.GetType().InvokeMember(props(i), System.Reflection.BindingFlags.GetProperty, Nothing, _target, New Object() {})
                If _target Is Nothing Then Exit Sub
            Catch ex As Exception
                Throw
            End Try
        Next

        ' With no dot in the path the loop runs zero times, and the property is set on target
        ' itself.
        _target.GetType().InvokeMember(props(props.Length - 1), System.Reflection.BindingFlags.SetProperty, Nothing, _target, New Object() {prmValue})
    End Sub

    Public Function CheckString(ByVal objFrm As Windows.Forms.Form, ByVal strText As String, ByVal intMaxLength As Integer, ByVal strName As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' 様式削除
    ''' </summary>
    ''' <param name="strSyoshikiMei">様式名称</param>
    Public Sub DeleteSyoshiki(ByVal strSyoshikiMei As String)
        Dim strXMLFile As String = IO.Path.Combine(ComShare.GL.Path.P_XmlPass, strSyoshikiMei & ".xml")
        Dim objDB As New ComLib.DB.clsDB
        Dim objStr As System.Text.StringBuilder
        Try
            objDB.Connect()
            objDB.BeginTransaction()

            For Each strTable As String In New String() _
                            { _
                            "M_GAKUSYU_HYOKA", _
                            "M_GAKUSYU_HYOTEI", _
                            "M_KODOKIROKU", _
                            "M_TOKUBETUKATUDO", _
                            "M_GAIKOKUGO", _
                            "M_KYOKASYOKEN" _
                            }

                objStr = New System.Text.StringBuilder
                objStr.AppendFormat(" DELETE FROM {0} ", strTable)
                objStr.AppendLine(" WHERE")
                ' "0 = 0" lets each following condition begin uniformly with AND.
                objStr.AppendLine("    0 = 0")
                objStr.AppendLine(" AND")
                ' Single quotes in the name are doubled so it stays inside the SQL string literal.
                objStr.AppendLine("    SyoshikiMei = '" & strSyoshikiMei.Replace("'", "''") & "'")

                objDB.Execute(objStr.ToString)
            Next
            ' Reached only after all six deletes succeed. A failure in any of them rolls back the
            ' others.
            objDB.Commit()
        Catch ex As Exception
            objDB.RollBack()
            Throw ex
        Finally
            ' The connection is closed on both the success and the failure path.
            objDB.DisConnect(True)
        End Try

        ' XMLファイル削除
        If Not System.IO.File.Exists(strXMLFile) Then

        Else
            ' Attributes such as read-only are cleared first so Delete can remove the file. A
            ' missing file is simply skipped.
            System.IO.File.SetAttributes(strXMLFile, IO.FileAttributes.Normal)
            System.IO.File.Delete(strXMLFile)
        End If

    End Sub

    ''' <summary>
    ''' 様式対応表バックアップデータを削除
    ''' </summary>
    Public Sub DeleteBackupData(ByVal strSyoshikiMei As String)

    End Sub


    Public Sub ImportSyoshikiSDF(ByVal prmDB As String, ByVal strSyoshikiMei As String, ByVal intNendo As Integer)

    End Sub

    Public Function CheckString(ByVal objFrm As Windows.Forms.Form, ByVal strText As String, ByVal strName As String) As Boolean
        Return True
    End Function


End Module
