''' <summary>
''' Decides whether an NGC2021 catalog object passes a user filter based on brightness, size and
''' object status, and builds a one-line text description of an object. The filter checks its
''' conditions in order and returns False at the first one that fails. One description overload
''' reads an entry of ChartObjectsDataSets.NGC2021.pos by index, and the other reads a DataRow. Both
''' look up the status text in ChartObjectsDataSets.NGC2021Types before appending type, magnitude,
''' size and distance.
''' </summary>
Public Class NGC2021

    Public Function ChkNGC2021Filter(pMag As Single, pXSize As Single, pYSize As Single, pStatusType As Integer, pSubType As String, pNGCFilterActive As String,
               pNGCExcludeUnknownBrightness As Boolean, pNGCBrightThreshold As Integer, pNGCExcludeUnknownSize As Boolean, pNGCSizeThreshold As Integer,
               pNGCIncludeStars As Boolean, pNGCIncludeGlobClusters As Boolean, pNGCIncludeGalaxies As Boolean, pNGCIncludeNebs As Boolean,
              pNGCIncludeOpenClusters As Boolean, pNGCIncludePnebs As Boolean, pNGCIncludeOther As Boolean) As Boolean

        ' Local Filter for NGC2021 catalog
        'returns true if the object passes the NGC Filter      
        ' In  > Magnitude
        '     > Xsize in arc minutes
        '     > Ysize in arc minutes
        '     > Status Type 
        '     > Secondary Type Descriptor
        '     > NGCFilterActive (Y or N)
        '     > NGCExcludeUnknownBrightness
        '     > NGCBrightThreshold (5 - 20)
        '     > NGCExcludeUnknownSize 
        '     > NGCSizeThreshold (0 - 60)
        '     > plus inclusion filters
        ' Out > Boolean 

        'if not active skip
        If pNGCFilterActive = "N" Then Return True

        'check brightness filter
        If pMag = 0 Then 'object's magnitude is unknown
            ' A magnitude of exactly 0 is treated as unknown. An object of true magnitude 0
            ' therefore falls under the unknown-brightness option.
            If pNGCExcludeUnknownBrightness Then Return False
        Else
            ' Higher magnitude means fainter. With a threshold of 12, magnitude 12.5 is rejected
            ' and 12.0 passes.
            If pMag > pNGCBrightThreshold Then Return False
        End If

        'check size
        Dim XSize As Single = Math.Max(pXSize, pYSize)
        ' The size is the larger of the two dimensions, so an object of 3 by 8 counts as 8. With a
        ' threshold of 10 it is excluded.
        If XSize = 0 Then
            If pNGCExcludeUnknownSize Then Return False 'can't determine size so exclude based on option
        Else 'object has defined size.  If below exclude it if below threshold
            If XSize < pNGCSizeThreshold Then Return False
        End If

        'now apply inclusion filters
        ChkNGC2021Filter = True
        ' Each status code is mapped to one inclusion flag. Codes 7, 8 and 10, and every unlisted
        ' code, all depend on pNGCIncludeOther.
        Select Case pStatusType
            Case 1
                If Not pNGCIncludeGalaxies Then Return False
            Case 2, 6
                If Not pNGCIncludeNebs Then Return False
            Case 3
                If Not pNGCIncludePnebs Then Return False
            Case 4
                If Not pNGCIncludeOpenClusters Then Return False
            Case 5
                If Not pNGCIncludeGlobClusters Then Return False
            Case 9
                If Not pNGCIncludeStars Then Return False
            Case 7, 8, 10
                If Not pNGCIncludeOther Then Return False
            Case Else
                If Not pNGCIncludeOther Then Return False
        End Select

        Return True

    End Function

    Public Function getNGC2021Description(pIndex As Integer) As String
        ' If no status code matches, the text starts empty and the result begins with ", type".
        getNGC2021Description = ""
        For Each nSt As ChartObjectsDataSets.NGC2021Type In ChartObjectsDataSets.NGC2021Types
            If nSt.code = ChartObjectsDataSets.NGC2021.pos(pIndex).Status Then
                getNGC2021Description = nSt.Description : Exit For
            End If
        Next
        getNGC2021Description = getNGC2021Description & ", type " & ChartObjectsDataSets.NGC2021.pos(pIndex).Type
        getNGC2021Description = getNGC2021Description & ", mag " & ChartObjectsDataSets.NGC2021.pos(pIndex).VMAG.ToString
        getNGC2021Description = getNGC2021Description & ", size " & ChartObjectsDataSets.NGC2021.pos(pIndex).Xsize.ToString
        ' The second dimension and the distance are appended only when they are positive. The
        ' distance uses the ".00" format, so 12.345 becomes "12.35".
        If ChartObjectsDataSets.NGC2021.pos(pIndex).Ysize > 0 Then getNGC2021Description = getNGC2021Description & " by " & ChartObjectsDataSets.NGC2021.pos(pIndex).Ysize.ToString
        If ChartObjectsDataSets.NGC2021.pos(pIndex).DistMPC > 0 Then getNGC2021Description = getNGC2021Description & ", distance " & ChartObjectsDataSets.NGC2021.pos(pIndex).DistMPC.ToString(".00") & " Mpc"
    End Function

    Public Function getNGC2021Description(pRow As DataRow) As String
        getNGC2021Description = ""
        Dim xsz As String = pRow("Xsize") & ""
        Dim ysz As String = pRow("Ysize") & ""
        Dim dMPC As Single = 0
        ' Appending "" turns the field into text before its length is checked. A Ysize that
        ' renders as empty text leaves the size as Xsize alone.
        If ysz.Length > 0 Then xsz += " by " & pRow("Ysize")
        For Each nSt As ChartObjectsDataSets.NGC2021Type In ChartObjectsDataSets.NGC2021Types
            ' The loop does not exit on a match, so the last matching type wins. The index
            ' overload stops at the first match.
            If nSt.code = pRow("Status") Then
                getNGC2021Description = nSt.Description
            End If
        Next
        getNGC2021Description += ", type " & pRow("TYPE") & ""
        getNGC2021Description += ", mag " & pRow("VMAG") & ""
        getNGC2021Description += ", size " & xsz
        ' The distance is appended only when the field is not DBNull, and it is converted to
        ' Single before formatting.
        If Not IsDBNull(pRow("DistMPC")) Then
            dMPC = CSng(pRow("DistMPC"))
            getNGC2021Description += ", distance " & dMPC.ToString(".00") & " Mpc"
        End If

    End Function

End Class
