' Numbers the page controls of a flow panel in display order.
Imports System.Math
Imports NorleNix.My.Resources
Imports NorleNix.Secret

Module ModSub
    Public Sub SetPageID(ByRef tempFLP As FlowLayoutPanel)
        Dim t_ID As Integer
        For Each CtlDFP As DefinePage_HGM6100N In tempFLP.Controls
            ' NewPage entries get a blank label and don't use up a number.
            If CtlDFP.PageType <> Enum_PageType.NewPage Then
                t_ID += 1
                CtlDFP.LblID.Text = t_ID
            Else
                CtlDFP.LblID.Text = ""
            End If
        Next
    End Sub

End Module
