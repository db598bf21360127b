''' <summary>
''' Fills a combo box with each distinct non-blank Atr1 to Atr5 value found on the child nodes of a
''' memo's XML element, after a blank entry and "[Always]", and selects the entry equal to the given
''' key. Values go into a dictionary keyed by themselves, so a value repeated across attributes or
''' children is added once. The combo box is then cleared and refilled from the dictionary. Any
''' exception is caught and reported as False, possibly with the list already cleared or partly
''' filled.
''' </summary>
Friend Class PostitFunc
    ''' <summary>
    ''' ConboBoxにkeyでソートした属性名一覧を設定する
    ''' </summary>
    ''' <param name="cbx">対象コンボボックス</param>
    ''' <param name="xmlElmRoot">対象メモのXMLEle</param>
    ''' <param name="atrKey">デフォルトにしなければならない属性名</param>
    ''' <returns>True/False</returns>
    Public Shared Function MakePostitCategory(ByVal cbx As ComboBox, ByVal xmlElmRoot As Xml.XmlElement, ByVal atrKey As String) As Boolean

        Try

            Dim dicAtr As New Generic.Dictionary(Of String, String)
            dicAtr.Add("", "") 'NULLを許容するため
            dicAtr.Add("[Always]", "[Always]") 'メモ1属性属性必須

            Dim dto As Object
            For Each dto In xmlElmRoot.ChildNodes
                Dim atrV As String = dto.GetAttribute("Atr1")
                ' GetAttribute gives an empty string for an absent attribute, so the length test
                ' skips missing and whitespace-only values. The ContainsKey test keeps Add from
                ' throwing on a repeat.
                If dicAtr.ContainsKey(atrV) = False AndAlso atrV.Trim.Length > 0 Then
                    dicAtr.Add(atrV, atrV)
                End If
                atrV = dto.GetAttribute("Atr2")
                If dicAtr.ContainsKey(atrV) = False AndAlso atrV.Trim.Length > 0 Then
                    dicAtr.Add(atrV, atrV)
                End If
                atrV = dto.GetAttribute("Atr3")
                If dicAtr.ContainsKey(atrV) = False AndAlso atrV.Trim.Length > 0 Then
                    dicAtr.Add(atrV, atrV)
                End If
                atrV = dto.GetAttribute("Atr4")
                If dicAtr.ContainsKey(atrV) = False AndAlso atrV.Trim.Length > 0 Then
                    dicAtr.Add(atrV, atrV)
                End If
                atrV = dto.GetAttribute("Atr5")
                If dicAtr.ContainsKey(atrV) = False AndAlso atrV.Trim.Length > 0 Then
                    dicAtr.Add(atrV, atrV)
                End If
            Next

            cbx.Items.Clear()

            For Each atr As String In dicAtr.Values

                Dim selIdx As Integer
                selIdx = cbx.Items.Add(atr)

                ' A blank key leaves no item selected, while "[Always]" or any collected value can
                ' be selected.
                If atrKey.Trim.Length > 0 AndAlso atrKey = atr Then
                    cbx.SelectedIndex = selIdx
                End If

            Next

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function


End Class
