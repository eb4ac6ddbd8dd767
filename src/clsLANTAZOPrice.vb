''' <summary>
''' Keeps customer price lines in a Visual Basic Collection keyed by customer number and item number
''' joined with a comma, and loads them from a comma-separated file. getObjects reads the file line
''' by line, builds a clsLANTAZOPriceLine from each line and passes it to Add; callers then look
''' lines up by the same "customer,item" key through FindItem, or by 1-based position through Item.
''' Add, Remove, Item and FindItem trap their own exceptions, set mblnError and chain messages into
''' mstrError. Item and FindItem return a new blank price line instead of failing, so a miss reads
''' as zero prices.
''' </summary>
Public Class clsLANTAZOPrice
    Private mcol As Collection
    Private mblnError As Boolean = False
    Private mstrError As String = ""
    Private mdtPrices As DataTable = New DataTable

    Public Sub New()
        mcol = New Collection
    End Sub

    ''' <summary>
    ''' Collection.Add throws when the key is already present, so only the first line for a
    ''' customer,item pair is stored and later duplicates are only logged; pobj is returned in both
    ''' cases, so the return value does not show whether it was stored.
    ''' </summary>
    Public Function Add(ByVal pobj As clsLANTAZOPriceLine) As clsLANTAZOPriceLine
        Try
            mcol.Add(pobj, pobj.strCustNum + "," + pobj.strItemNum)
            Add = pobj
        Catch ex As Exception
            ' The first error starts the message and each later one is appended after "::", giving
            ' for example "Add-msg1::Add-msg2".
            If mblnError = True Then
                mstrError = mstrError & "::Add-" & ex.Message
            Else
                mblnError = True
                mstrError = "Add-" & ex.Message
            End If
            Add = pobj
        End Try
    End Function

    Public Function Count() As Long
        Return mcol.Count
    End Function

    ''' <summary>
    ''' pintIndex is a 1-based position, as the Collection class uses; an index outside 1 to Count
    ''' is logged and returns False.
    ''' </summary>
    Public Function Remove(ByVal pintIndex As Integer) As Boolean
        Try
            mcol.Remove(pintIndex)
            Remove = True
        Catch ex As Exception
            If mblnError = True Then
                mstrError = mstrError & "::Remove-" & ex.Message
            Else
                mblnError = True
                mstrError = "Remove-" & ex.Message
            End If
            Remove = False
        End Try
    End Function

    ''' <summary>
    ''' On a bad position this returns a fresh blank line rather than Nothing, so callers never
    ''' receive a null reference.
    ''' </summary>
    Public Function Item(ByVal pintIndex As Integer) As clsLANTAZOPriceLine
        Try
            Item = CType(mcol.Item(pintIndex), clsLANTAZOPriceLine)
        Catch ex As Exception
            If mblnError = True Then
                mstrError = mstrError & "::Customer-" & ex.Message
            Else
                mblnError = True
                mstrError = "Customer-" & ex.Message
            End If
            Item = New clsLANTAZOPriceLine
        End Try
    End Function

    ''' <summary>
    ''' The key must match exactly what Add built, for example "C100,ITEM7" with no spaces around
    ''' the comma.
    ''' </summary>
    Public Function FindItem(ByVal pstrCustCommaItem As String) As clsLANTAZOPriceLine
        Try
            If mcol.Contains(pstrCustCommaItem) = True Then
                Return mcol.Item(pstrCustCommaItem)
            Else
                Return New clsLANTAZOPriceLine
            End If
        Catch ex As Exception
            If mblnError = True Then
                mstrError = mstrError & "::Customer-" & ex.Message
            Else
                mblnError = True
                mstrError = "Customer-" & ex.Message
            End If
            Return New clsLANTAZOPriceLine
        End Try
    End Function

    ''' <summary>
    ''' Each line is expected as customer, item, single-unit number, four unit prices and unit-1
    ''' retail. Reaching end of file, or a line that stops the loop, returns True with the lines
    ''' read so far.
    ''' </summary>
    Public Function getObjects(ByVal pstrPathFile As String) As Boolean
        Try
            Dim srPrices As IO.StreamReader = New IO.StreamReader(pstrPathFile)
            Dim strLine As String = srPrices.ReadLine
            Dim strFields() As String = strLine.Split(",")
            While IsNothing(strLine) = False
                ' Quotes are removed before splitting, so "C1","I9","2","1.50" becomes
                ' C1,I9,2,1.50 and gives fields C1, I9, 2 and 1.50.
                strLine = strLine.Replace("""", "")
                strFields = strLine.Split(",")
                Dim objPriceLine As New clsLANTAZOPriceLine

                ' Split always yields at least one element, so field 0 cannot fail. A line with no
                ' comma, including a blank line, fails on field 1 and ends reading.
                Try
                    objPriceLine.strCustNum = strFields(0)
                Catch ex As Exception
                    Exit While
                End Try

                Try
                    objPriceLine.strItemNum = strFields(1)
                Catch ex As Exception
                    Exit While
                End Try

                ' A missing trailing field throws IndexOutOfRange and becomes 0. Val also maps
                ' text to a number without throwing, for example "abc" to 0 and "12x" to 12.
                Try
                    objPriceLine.intSSUnit = Val(strFields(2))
                Catch ex As Exception
                    objPriceLine.intSSUnit = 0
                End Try

                Try
                    objPriceLine.sngU1Price = Val(strFields(3))
                Catch ex As Exception
                    objPriceLine.sngU1Price = 0
                End Try

                Try
                    objPriceLine.sngU2Price = Val(strFields(4))
                Catch ex As Exception
                    objPriceLine.sngU2Price = 0
                End Try

                Try
                    objPriceLine.sngU3Price = Val(strFields(5))
                Catch ex As Exception
                    objPriceLine.sngU3Price = 0
                End Try

                Try
                    objPriceLine.sngU4Price = Val(strFields(6))
                Catch ex As Exception
                    objPriceLine.sngU4Price = 0
                End Try

                Try
                    objPriceLine.sngU1Retail = Val(strFields(7))
                Catch ex As Exception
                    objPriceLine.sngU1Retail = 0
                End Try

                Add(objPriceLine)

                strLine = srPrices.ReadLine
            End While

            srPrices.Close()
            Return True
        Catch ex As Exception
            ' A failure here, such as a file that cannot be opened, returns False with the message
            ' in mstrError.
            mstrError = ex.Message
            Return False
        End Try
    End Function

End Class
