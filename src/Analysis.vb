''' <summary>
''' Single shared instances, so every form reads the same analysis tab and field definitions.
''' </summary>
Friend Module Analysis
    Friend AnalysisTabs As New AnalysisTabDefs
    Friend AnalysisFields As New AnalysisFieldDefs
End Module
