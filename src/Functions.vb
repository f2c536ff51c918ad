Module Functions
    ''' <summary>
    ''' After the licence check: the analysis (Run) and the results need a licence; the inputs are always usable.
    ''' </summary>
    Public Sub set_controls()
        ' After Exit in order_info Form1 is closed; its default instance is not to be made again.
        If direct_exit Then Return
        Form1.AnalysisToolStripButton.Enabled = run_ok
        Form1.ResultModeToolStripButton.Enabled = Form1.ResultModeToolStripButton.Enabled And run_ok
    End Sub
End Module
