''' <summary>
''' Reorders arrays in place, and its two routines share no state. QuickSort partitions a
''' one-dimensional range around the value at its middle index and recurses on each side. It reports
''' any failure by returning False rather than raising. Sort_TwoDimensional runs an exchange sort
''' that moves whole rows, keyed by one column, or whole columns, keyed by one row. Both compare
''' Object elements with late-bound &lt; and &gt;, so the element types decide the order, and values
''' that cannot be compared make the call return False.
''' </summary>
Public Class Sort

    Enum SortDimension ' //排序方向
        Row = 1
        Col = 2
    End Enum

    ''' <summary>
    ''' Sorts indices Low to Hi inclusive, and because an array is passed as a reference, the
    ''' caller's array is the one reordered. It returns False for a non-array (the default value) or
    ''' when any runtime error jumps to EndSort, and True otherwise.
    ''' </summary>
    Public Function QuickSort(ByVal SortArray As Object, ByVal Low As Long, ByVal Hi As Long) As Boolean
        ' //排序数组，如果参数不是数组返回false.低数值，高数值.
        Dim strPivot As Object
        Dim lngLeft As Long
        Dim lngRight As Long
        Dim lngMid As Long
        Dim Temp As Object

        On Error GoTo EndSort

        If IsArray(SortArray) = False Then Exit Function  '不是数组退出
        If (Hi <= Low) Then Return True

        lngLeft = Low
        lngRight = Hi
        ' Integer division gives the middle index, e.g. Low 0 and Hi 5 give 2. The pivot value is
        ' held apart so that later swaps do not change it.
        lngMid = (Low + Hi) \ 2
        strPivot = SortArray(lngMid)

        ' For 3,1,2 over 0..2 the pivot is 1. The scans stop at 3 and 1 and swap them to 1,3,2,
        ' and the indices cross, leaving 3,2 at 1..2 for the second recursive call.
        Do While (lngLeft <= lngRight)
            Do While (SortArray(lngLeft) < strPivot And lngLeft < Hi)
                lngLeft = lngLeft + 1
            Loop

            Do While (strPivot < SortArray(lngRight) And lngRight > Low)
                lngRight = lngRight - 1
            Loop

            If (lngLeft <= lngRight) Then
                Temp = SortArray(lngLeft)
                SortArray(lngLeft) = SortArray(lngRight)
                SortArray(lngRight) = Temp
                lngLeft = lngLeft + 1
                lngRight = lngRight - 1
            End If
        Loop

        ' Once the indices cross, Low..lngRight holds values not above the pivot and lngLeft..Hi
        ' holds values not below it. A side is sorted only if it has at least two elements.
        If (Low < lngRight) Then
            Call QuickSort(SortArray, Low, lngRight)
        End If

        If (lngLeft < Hi) Then
            Call QuickSort(SortArray, lngLeft, Hi)
        End If

        Return True

EndSort:
        Return False
    End Function

    ''' <summary>
    ''' For each position N, the method compares every later row or column M and swaps the two whole
    ''' lines when M belongs ahead, which takes about n²/2 comparisons. Index is the key column in
    ''' Row mode and the key row in Col mode. SortOrder.None matches no branch and returns True with
    ''' the array unchanged.
    ''' </summary>
    Public Function Sort_TwoDimensional(ByVal SortArray(,) As Object, ByVal Index As Integer, Optional ByVal Dimension As SortDimension = SortDimension.Row, Optional ByVal SortType As Windows.Forms.SortOrder = Windows.Forms.SortOrder.Ascending) As Boolean
        ' //二维数组排序，参数：数组，排序方向（行排序或者列排序），排序依据的数组下标
        ' //排序类型（升序降序）
        ' //如果参数不是数组返回false.高度,宽度，低数值,高数值,排序指示数组.
        Dim endIndex As Integer               '数组维度'
        Dim Width As Integer
        Dim Height As Integer
        Dim strPivot As Object
        Dim lngLeft As Integer
        Dim lngRight As Integer
        Dim lngMid As Integer
        Dim I As Integer
        Dim j As Integer
        Dim N As Integer
        Dim M As Integer
        Dim Temp As Object

        Try
            If IsArray(SortArray) = False Then Return False      '不是数组退出
            ' These are upper bounds, not counts, and every loop starts at 0.
            endIndex = SortArray.GetUpperBound(0)
            Width = SortArray.GetUpperBound(1)
            If Dimension = SortDimension.Row Then
                '行排序
                If SortType = Windows.Forms.SortOrder.Ascending Then
                    ' Keys 3,1,2 ascending: N=0 swaps with M=1 to give 1,3,2, then N=1 swaps with
                    ' M=2 to give 1,2,3. Strict comparisons leave equal keys in place.
                    For N = 0 To endIndex - 1
                        For M = N + 1 To endIndex
                            If SortArray(M, Index) < SortArray(N, Index) Then
                                For I = 0 To Width
                                    Temp = SortArray(N, I)
                                    SortArray(N, I) = SortArray(M, I)
                                    SortArray(M, I) = Temp
                                Next I
                            End If
                        Next
                    Next
                ElseIf SortType = Windows.Forms.SortOrder.Descending Then
                    For N = 0 To endIndex - 1
                        For M = N + 1 To endIndex
                            If SortArray(M, Index) > SortArray(N, Index) Then
                                For I = 0 To Width
                                    Temp = SortArray(N, I)
                                    SortArray(N, I) = SortArray(M, I)
                                    SortArray(M, I) = Temp
                                Next I
                            End If
                        Next
                    Next
                End If
            ElseIf Dimension = SortDimension.Col Then
                If SortType = Windows.Forms.SortOrder.Ascending Then
                    '列排序
                    For N = 0 To Width - 1
                        For M = N + 1 To Width
                            If SortArray(Index, M) < SortArray(Index, N) Then
                                For I = 0 To endIndex
                                    Temp = SortArray(I, N)
                                    SortArray(I, N) = SortArray(I, M)
                                    SortArray(I, M) = Temp
                                Next I
                            End If
                        Next
                    Next
                ElseIf SortType = Windows.Forms.SortOrder.Descending Then
                    '列排序
                    For N = 0 To Width - 1
                        For M = N + 1 To Width
                            If SortArray(Index, M) > SortArray(Index, N) Then
                                For I = 0 To endIndex
                                    Temp = SortArray(I, N)
                                    SortArray(I, N) = SortArray(I, M)
                                    SortArray(I, M) = Temp
                                Next I
                            End If
                        Next
                    Next
                End If
            End If
            Return True
        Catch ex As Exception
            ' An exception, such as an Index outside the bounds, yields False, and the swaps
            ' already made stay in the array.
            Return False
        End Try
    End Function

End Class
