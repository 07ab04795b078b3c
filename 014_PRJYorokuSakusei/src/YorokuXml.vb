' Writes and reads an XML file of entity pages under a single ROOT element. For writing, the
' constructor prepares an empty document, WriteTag and WriteProperty append elements and text to
' it, and SaveXML writes it to disk. For reading, the public LoadXML matches each EntityPage
' element to an Entities collection by its index attribute, adds one Entity per Entity child, and
' fills that Entity's properties by reflection through SetProperty. The XmlTextReader routines
' walk the same structure as a stream: each routine reads until the end tag of the element it was
' given. Option Compare Text makes tag-name comparisons such as "EntityPage" case-insensitive.
Option Compare Text
Option Explicit On
Option Infer Off

Imports System.Xml
Imports PRJ_DBAccess.DBAccess

Public Class YorokuXml
	''' <summary>
	''' The constructor sets the document and its ROOT element, and the Write methods append to
	''' them.
	''' </summary>
	Dim _Document As XmlDocument = Nothing
	Dim _Root As XmlElement = Nothing

	Public Sub New()
		_Document = New XmlDocument
		Dim dec As XmlDeclaration = _Document.CreateXmlDeclaration("1.0", "UTF-8", Nothing)
		Dim root As XmlElement = _Document.CreateElement("ROOT")
		_Document.AppendChild(dec)
		_Document.AppendChild(root)
		_Root = root
	End Sub

       ''' <summary>
       ''' Returns True only when the whole file has been processed. Any exception, such as a
       ''' non-numeric index or a property that cannot be read, leaves the result False, and
       ''' entities added before the error stay in objEntityPage.
       ''' </summary>
       Public Shared Function LoadXML(ByVal strFileName As String, ByVal objEntityPage As EntityPage) As Boolean
		Dim bolRet As Boolean = False
		Dim rd As New XmlTextReader(strFileName)
		Dim doc As XmlDocument
		Dim root As XmlElement
		Dim node As XmlNode

		Try
			doc = New XmlDocument
			' With no resolver set, Load does not fetch external resources that the file refers
			' to.
			doc.XmlResolver = Nothing
			doc.Load(strFileName)
			root = doc.DocumentElement

			For Each node In root.ChildNodes
				If node.Name = "EntityPage" Then
					' The index attribute selects the page, so an EntityPage element without one
					' fails here.
					Dim intPageNo As Integer = CType(node.Attributes("index").Value, Integer)
					Dim e As Entities = objEntityPage(intPageNo)

					For Each n As XmlNode In node.ChildNodes
						If n.Name = "Entity" Then
							Dim i As Entity = New Entity(e)
							e.Add(i)
							For Each p As XmlNode In n.ChildNodes
								LoadXML(p, i)
							Next
						End If
					Next
				End If
			Next

			bolRet = True
		Catch ex As Exception
		End Try

		Return bolRet
	End Function

	''' <summary>
	''' A text child sets the property named after prmParent on target. For example,
	''' &lt;Name&gt;abc&lt;/Name&gt; assigns "abc" to target.Name. An element child is read as a
	''' property of target with the child's name, and the loop recurses into the object that
	''' property returns.
	''' </summary>
	Private Shared Sub LoadXML(ByVal prmParent As XmlNode, ByVal target As Object)
		For Each node As XmlNode In prmParent.ChildNodes
			Select Case node.NodeType
				Case XmlNodeType.Text
					SetProperty(target, prmParent.Name, node.InnerText)
				Case XmlNodeType.Element
					Dim v As Object = target.GetType.InvokeMember(node.Name, Reflection.BindingFlags.GetProperty, Nothing, target, New Object() {})
					LoadXML(node, v)
			End Select
		Next
	End Sub

	''' <summary>
	''' True when the property holds a value type or a String, so LoadTag can take its whole element
	''' text as one value.
	''' </summary>
	Private Shared Function IsSimpleProperty(ByVal target As Object, ByVal strTag As String) As Boolean
		Dim ta As System.Reflection.PropertyInfo = target.GetType().GetProperty(strTag)
		Return (ta IsNot Nothing) AndAlso (ta.PropertyType.IsValueType OrElse ta.PropertyType Is GetType(String))
	End Function

	Private Shared Sub LoadXML(ByVal rd As XmlTextReader, ByVal objEntityPage As EntityPage)
		Dim bolIn As Boolean
		Dim e As Entity
           Dim intPageNo As Integer

		While (rd.Read)
			If rd.NodeType = XmlNodeType.EndElement Then
				If rd.Name = "ROOT" Then
					Exit While
				End If
			End If
			If rd.NodeType <> XmlNodeType.Element Then
			Else
				bolIn = False
				If rd.Name = "EntityPage" Then
                       intPageNo = CType(rd.GetAttribute("index"), Integer)

                       ' Creates one Entity for each EntityPage element, and LoadMainTag then
                       ' reads the page's Entity elements into it.
                       e = New Entity(objEntityPage(intPageNo))
                       objEntityPage.Item(intPageNo).Add(e)
                       LoadMainTag(rd, "Entity", e)
                   Else
					LoadSkip(rd, rd.Name)
				End If
			End If
		End While
	End Sub

	''' <summary>
	''' Recursing on each nested element means an inner element with the same name cannot end the
	''' skip early.
	''' </summary>
	Public Shared Sub LoadSkip(ByVal rd As XmlTextReader, ByVal strTag As String)
		While (rd.Read)
               If (rd.NodeType = XmlNodeType.EndElement) Then
                   If (rd.Name = strTag) Then
                       Exit While
                   End If
               End If
               If rd.NodeType <> XmlNodeType.Element Then
			Else
				LoadSkip(rd, rd.Name)
			End If
		End While
	End Sub

	''' <summary>
	''' Reads up to the end tag named strTag, loads each Entity child into target, and skips every
	''' other element.
	''' </summary>
	Public Shared Sub LoadMainTag(ByVal rd As XmlTextReader, ByVal strTag As String, ByVal target As Entity)
		Try
			While (rd.Read)
				If (rd.NodeType = XmlNodeType.EndElement) Then
					If (rd.Name = strTag) Then
						Exit While
					End If
				End If

                   If (rd.NodeType <> XmlNodeType.Element) Then
                   Else
                       If (rd.Name = "Entity") Then
                           LoadTag(rd, "Entity", target)
                       Else
                           LoadSkip(rd, rd.Name)
                       End If
                   End If
               End While
		Catch ex As Exception
			Throw
		End Try
	End Sub

	Public Shared Sub LoadTag(ByVal rd As XmlTextReader, ByVal strTag As String, ByVal target As Object)
		Dim obj As Object

		Try
			While (rd.Read())
				If (rd.NodeType = XmlNodeType.EndElement) Then
					If (rd.Name = strTag) Then
						Exit While
					End If
				End If

				If (rd.NodeType <> XmlNodeType.Element) AndAlso (rd.NodeType <> XmlNodeType.Text) Then
				Else
					If rd.NodeType = XmlNodeType.Text Then
						SetProperty(target, rd.Name, rd.Value)
					ElseIf IsSimpleProperty(target, rd.Name) Then
						' ReadString takes the element's text and leaves the reader on its end
						' tag, so the loop continues with the next sibling.
						SetProperty(target, rd.Name, rd.ReadString())
					Else
						Try
							' A complex property is fetched and filled in place by recursion that
							' ends at that element's end tag.
							obj = target.GetType().InvokeMember(rd.Name,
						 Reflection.BindingFlags.GetProperty, Nothing, target, New Object() {})

							LoadTag(rd, rd.Name, obj)
						Catch ex As Exception
							Throw
						End Try
					End If
				End If
			End While
		Catch ex As Exception
			Throw
		End Try
	End Sub

	'XMLが削除したタグが存在している場合、無視
	Private Shared Sub SetProperty(ByVal target As Object, ByVal strTag As String, ByVal strValue As String)
		Dim obj As Object
		Dim ta As System.Reflection.PropertyInfo = target.GetType().GetProperty(strTag)
		If ta Is Nothing Then
			Exit Sub
		End If
		obj = Nothing
		' The value is converted by the property type's name. A Boolean is True only when the text
		' equals "True", and types not listed here go through CInt.
		If ta.PropertyType.Name = "String" Then
			obj = strValue
		ElseIf ta.PropertyType.Name = "Integer" Then
			obj = CInt(strValue)
		ElseIf ta.PropertyType.Name = "Single" Then
			obj = CSng(strValue)
		ElseIf ta.PropertyType.Name = "Boolean" Then
               If (strValue = "True") Then
				obj = True
			Else
				obj = False
			End If
		ElseIf ta.PropertyType.Name = "Decimal" Then
			obj = CDec(strValue)
		Else
			obj = CInt(strValue)
		End If

		Try
			ta.SetValue(target, obj, Nothing)
		Catch ex As Exception
			Throw
		End Try
	End Sub

	Public Sub SaveXML(ByVal strFileName As String)
		_Document.Save(strFileName)
	End Sub

	Public Function WriteTag(ByVal prmParent As XmlElement, ByVal strTag As String, Optional ByVal intNen As Integer = -1) As XmlElement
		Dim tag As XmlElement = _Document.CreateElement(strTag)
           If (intNen <> -1) Then
               tag.SetAttribute("index", intNen.ToString)
           End If
           ' When no parent is given, the new element is added directly under ROOT.
           If (prmParent Is Nothing) Then
			_Root.AppendChild(tag)
		Else
			prmParent.AppendChild(tag)
		End If

		Return tag
	End Function

	Public Sub WriteProperty(ByVal prmParent As XmlElement, ByVal strTag As String, ByVal prmValue As Object, Optional ByVal intIndex As Integer = -1)
		Dim tag As XmlElement = _Document.CreateElement(strTag)
           If (intIndex <> -1) Then
               ' The index attribute is written only when a value other than the default -1 is
               ' passed, which matches how WriteTag handles it.
               tag.SetAttribute("index", intIndex)
           End If
           ' The value is converted to its string form for the element text.
           tag.InnerText = prmValue
		prmParent.AppendChild(tag)
	End Sub
End Class
