''' <summary>
''' Turns the current scanning options in ButtonProps, dfBarCode.Type and OARoute into the coded
''' text for a barcode sheet, plus two readable summaries, and stores them in the shared
''' BarcodeSheetSetting. The code has star-separated sections: "OACS", the type, one letter per
''' enhancement in a fixed order, then the split letters, an optional mask and an optional route
''' path. The letters E and P appear in both sections, so the star before the split section keeps
''' their meaning apart. For example, with noise removal and auto crop on, no rotation and split
''' mode 3, the code is "OACS*" &amp; type &amp; "*NC*B". RefreshBarcode must run again after any
''' option changes, because the stored text is only rebuilt here. Only BarcodeText, txtEnhance and
''' txtREname are written; the other structure fields keep whatever values they held.
''' </summary>
Module mBarcodeSheet
    Structure BarcodeSheet
        Dim BarcodeText As String ' Function -> RefreshBarcode -> Return Barcode Text which is going to Barcode Sheet 
        Dim BarcodeSepText As String
        Dim txtEnhance As String
        Dim txtREname As String
        Dim EmpNumber As String
        Dim EmpName As String
        Dim DocType As String
        Dim StartDate As String
        Dim TermDate As String
        Dim Payroll As String

        Dim ShowBarcodes As Boolean
    End Structure
    Public BarcodeSheetSetting As New BarcodeSheet

    Public Sub RefreshBarcode()

        Dim myString As String = "OACS*" & dfBarCode.Type & "*"

        Dim txtEnhance As String = ""
        Dim txtREname As String = ""
        If ButtonProps.RemoveNoise = True Then myString &= "N" : txtEnhance &= "Remove Speckles" & vbCrLf
        If ButtonProps.RemoveBorder = True Then myString &= "B" : txtEnhance &= "Remove Border" & vbCrLf
        If ButtonProps.RemoveLines = True Then myString &= "L" : txtEnhance &= "Remove Grid Lines" & vbCrLf
        If ButtonProps.RemovePunchHoles = True Then myString &= "H" : txtEnhance &= "Remove Punch Holes" & vbCrLf
        If ButtonProps.RemoveBlankPages = True Then myString &= "P" : txtEnhance &= "Remove Blank Pages" & vbCrLf
        If ButtonProps.AutoCrop = True Then myString &= "C" : txtEnhance &= "Reset Margins" & vbCrLf

        If ButtonProps.ThickThin = 1 Then myString &= "E" : txtEnhance &= "Thicken Image" & vbCrLf

        If ButtonProps.AutoInvert = True Then myString &= "I" : txtEnhance &= "Auto Invert" & vbCrLf

        ' Auto rotate takes the place of a fixed rotation, and rotation values other than 90, 180
        ' or 270 add no letter.
        If ButtonProps.AutoRotate = True Then
            myString &= "R" : txtEnhance &= "Auto Rotate" & vbCrLf
        Else
            If ButtonProps.Rotation = 90 Then myString &= "A" : txtEnhance &= "Rotate All Pages 90 CW" & vbCrLf
            If ButtonProps.Rotation = 180 Then myString &= "F" : txtEnhance &= "Rotate All Pages 180 CW" & vbCrLf
            If ButtonProps.Rotation = 270 Then myString &= "M" : txtEnhance &= "Rotate All Pages 270 CW" & vbCrLf
        End If

        ' SmoothChars and Deskew are matched only on 1 and 2, so any other value adds nothing to
        ' the code or the summary.
        If ButtonProps.SmoothChars = 2 Then myString &= "K" : txtEnhance &= "Darken Characters" & vbCrLf
        If ButtonProps.SmoothChars = 1 Then myString &= "G" : txtEnhance &= "Lighten Characters" & vbCrLf

        If ButtonProps.Deskew = 1 Then myString &= "D" : txtEnhance &= "Straighten Pages to Line" & vbCrLf
        If ButtonProps.Deskew = 2 Then myString &= "T" : txtEnhance &= "Straighten Pages to Text" & vbCrLf

        ' The enhancement section is always closed, so with no enhancements the code still has the
        ' empty section "**".
        myString &= "*"

        txtREname = ""

        If ButtonProps.SplitMode = 1 Then myString &= "P" : txtREname &= "Split at Blank Pages" & vbCrLf
        ' The page count is wrapped in hashes after the letter; for example, PagesPer 5 gives
        ' "E#5#".
        If ButtonProps.SplitMode = 2 Then myString &= "E" : myString &= "#" & ButtonProps.PagesPer & "#" : txtREname &= "Split every " & ButtonProps.PagesPer & " pages" & vbCrLf
        If ButtonProps.SplitMode = 3 Then myString &= "B" : txtREname &= "Split at Barcodes" & vbCrLf
        If ButtonProps.RemoveSeparationSheet = True Then myString &= "S" : txtREname &= "Removing Separation pages" & vbCrLf

        If ButtonProps.NameMask <> "" Then myString &= "(" & ButtonProps.NameMask & ")" : txtREname &= "Naming Mask = " & ButtonProps.NameMask & vbCrLf

        ' The route path is added after one more star only when the folder option is checked, and
        ' it is written as it stands.
        If OARoute.chkFolder Then myString &= "*" & OARoute.Path : txtREname &= vbCrLf & "Route Folder: " & OARoute.Path & vbCrLf

        BarcodeSheetSetting.BarcodeText = myString

        BarcodeSheetSetting.txtEnhance = txtEnhance
        BarcodeSheetSetting.txtREname = txtREname


    End Sub
End Module
