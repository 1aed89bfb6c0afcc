' Stands in for the Transym OCR declarations (TOCRDeclares). No engine is present: every call reports
' failure (a non-zero result), and no job of the programs reaches this OCR.
Namespace Global
    Public NotInheritable Class TOCRDeclares
        Private Const NO_ENGINE As Integer = -1

        Public Structure TOCRPROCESSOPTIONS
            Public StructId As Integer
            Public LineRemoveOff As Short
            Public NoiseRemoveOff As Short
            Public DeshadeOff As Short
            Public DisableCharacter() As Short
        End Structure

        Public Structure TOCRJOBINFO2
            Public JobType As Integer
            Public InputFile As String
            Public PageNo As Integer
            Public ProcessOptions As TOCRPROCESSOPTIONS
        End Structure

        Public Structure TOCRRESULTSHEADER
            Public NumItems As Integer
        End Structure

        Public Structure TOCRRESULTSITEM
            Public OCRCha As Short
        End Structure

        Public Structure TOCRRESULTS
            Public Hdr As TOCRRESULTSHEADER
            Public Item() As TOCRRESULTSITEM
        End Structure

        Public Structure TOCRRESULTSITEMEXALT
            Public OCRCha As Short
        End Structure

        Public Structure TOCRRESULTSITEMEX
            Public StructId As Short
            Public OCRCha As Short
            Public Confidence As Single
            Public XPos As Short
            Public YPos As Short
            Public XDim As Short
            Public YDim As Short
            Public Alt() As TOCRRESULTSITEMEXALT

            Public Sub Initialize()
                ReDim Alt(4)
            End Sub
        End Structure

        Public Structure TOCRRESULTSEX
            Public Hdr As TOCRRESULTSHEADER
            Public Item() As TOCRRESULTSITEMEX
        End Structure

        ''' <summary>
        ''' Always fails with -1 and leaves job number 0, where the Transym engine gives TOCR_OK (0)
        ''' and a usable job number. As a result, every later call here fails as well.
        ''' </summary>
        Public Shared Function TOCRInitialise(ByRef JobNo As Integer) As Integer
            JobNo = 0
            Return NO_ENGINE
        End Function

        Public Shared Function TOCRShutdown(JobNo As Integer) As Integer
            Return NO_ENGINE
        End Function

        Public Shared Function TOCRSetConfig(JobNo As Integer, Parameter As Integer, Value As Integer) As Integer
            Return NO_ENGINE
        End Function

        Public Shared Function TOCRGetConfig(JobNo As Integer, Parameter As Integer, ByRef Value As Integer) As Integer
            Return NO_ENGINE
        End Function

        Public Shared Function TOCRDoJob2(JobNo As Integer, ByRef JobInfo2 As TOCRJOBINFO2) As Integer
            Return NO_ENGINE
        End Function

        Public Shared Function TOCRGetJobStatusEx(JobNo As Integer, ByRef JobStatus As Integer, ByRef Progress As Single, ByRef AutoOrientation As Integer) As Integer
            JobStatus = NO_ENGINE
            Return NO_ENGINE
        End Function

        Public Shared Function TOCRWaitForJob(JobNo As Integer, ByRef JobStatus As Integer) As Integer
            JobStatus = NO_ENGINE
            Return NO_ENGINE
        End Function

        Public Shared Function TOCRGetJobStatusMsg(JobNo As Integer, ByRef Msg As String) As Integer
            ' Gives a fixed message instead of the engine's status text for the job.
            Msg = "No OCR engine is installed."
            Return NO_ENGINE
        End Function

        Public Shared Function TOCRGetJobResults(JobNo As Integer, ByRef ResultsInf As Integer, Results As IntPtr) As Integer
            ResultsInf = 0
            Return NO_ENGINE
        End Function

        Public Shared Function TOCRGetJobResultsEx(JobNo As Integer, Mode As Integer, ByRef ResultsInf As Integer, Results As IntPtr) As Integer
            ResultsInf = 0
            Return NO_ENGINE
        End Function
    End Class
End Namespace
