''' <summary>
''' Builds the text for a barcode separator sheet, plus two readable summaries, from the current
''' ButtonProps, dfBarcode and OARoute settings, storing them in the shared BarcodeSheetSetting.
''' RefreshBarcode writes a prefix with the barcode type, one letter per enabled image option, a "*"
''' divider, then letters for split and rename options. It can end with a route path. The stored
''' fields change only when RefreshBarcode runs, so it must be called again after settings change.
''' </summary>
Module mBarcodeSheet
    Public BarcodeSheetSetting As BarcodeSheet

    Public Sub RefreshBarcode()
        With BarcodeSheetSetting
            ' Assigning rather than appending clears the previous result, so letters never build
            ' up across refreshes.
            .BarcodeText = "OACS*" & dfBarcode.Type & "*"
            .txtEnhance = ""
            .txtREname = ""
            If ButtonProps.RemoveNoise Then .BarcodeText += "N" : .txtEnhance += "Remove Speckles" & vbNewLine
            If ButtonProps.RemoveBorder Then .BarcodeText += "B" : .txtEnhance += "Remove Border" & vbNewLine
            If ButtonProps.RemoveLines Then .BarcodeText += "L" : .txtEnhance += "Remove Grid Lines" & vbNewLine
            If ButtonProps.RemovePunchHoles Then .BarcodeText += "H" : .txtEnhance += "Remove Punch Holes" & vbNewLine
            If ButtonProps.RemoveBlankPages Then .BarcodeText += "P" : .txtEnhance += "Remove Blank Pages" & vbNewLine
            If ButtonProps.AutoCrop Then .BarcodeText += "C" : .txtEnhance += "Reset Margins" & vbNewLine

            ' Only a ThickThin value of 1 adds a letter.
            If ButtonProps.ThickThin = 1 Then .BarcodeText += "E" : .txtEnhance += "Thicken Image" & vbNewLine

            If ButtonProps.AutoInvert Then .BarcodeText += "I" : .txtEnhance += "Auto Invert" & vbNewLine
            If ButtonProps.AutoRotate Then .BarcodeText += "R" : .txtEnhance += "Auto Rotate" & vbNewLine
            ' Rotation letters are added only without auto-rotate, and only for 90, 180 or 270;
            ' any other value adds nothing.
            If ButtonProps.AutoRotate = False Then

                If ButtonProps.Rotation = 90 Then .BarcodeText += "A" : .txtEnhance += "Rotate All Pages 90 CW" & vbNewLine
                If ButtonProps.Rotation = 180 Then .BarcodeText += "F" : .txtEnhance += "Rotate All Pages 180 CW" & vbNewLine
                If ButtonProps.Rotation = 270 Then .BarcodeText += "M" : .txtEnhance += "Rotate All Pages 270 CW" & vbNewLine
            End If

            ' This divider lets the same letter mean different things on each side, such as "P",
            ' "E" and "B".
            .BarcodeText += "*"

            .txtREname = ""

            If ButtonProps.SplitMode = 1 Then .BarcodeText += "P" : .txtREname += "Split at Blank Pages" & vbNewLine
            ' The page count is wrapped in "#"; PagesPer 3 gives "E#3#".
            If ButtonProps.SplitMode = 2 Then .BarcodeText += "E" : .BarcodeText += "#" & ButtonProps.PagesPer & "#" : .txtREname += "Split every " & ButtonProps.PagesPer & " pages" & vbNewLine
            If ButtonProps.SplitMode = 3 Then .BarcodeText += "B" : .txtREname += "Split at Barcodes" & vbNewLine

            If dfBarcode.FileRename Then .BarcodeText += "R" : .txtREname += "Rename to Barcode" & vbNewLine
            If dfBarcode.RemoveLeading0 Then .BarcodeText += "Z" : .txtREname += "Remove Leading Zeros" & vbNewLine
            If ButtonProps.RemoveSeparationSheet Then .BarcodeText += "S" : .txtREname += "Removing Separation pages" & vbNewLine

            ' The route path follows one more "*", so it is always the last field.
            If OARoute.chkFolder Then .BarcodeText += "*" & OARoute.Path : .txtREname += vbNewLine : .txtREname += "Route Folder: " & OARoute.Path & vbNewLine
        End With
    End Sub

    Structure BarcodeSheet
        Dim BarcodeText As String
        Dim BarcodeSepText As String
        Dim txtEnhance As String
        Dim txtREname As String
    End Structure
End Module
