' Stands in for AxMSComCtl2.AxDTPicker (the MSComCtl2 date picker ActiveX); written here from the callers in src. A plain stand-in: a DateTimePicker.
Imports System.ComponentModel

Namespace Global.AxMSComCtl2

    Public Class AxDTPicker
        Inherits DateTimePicker
        Implements ISupportInitialize

        ' Saved state of the ActiveX control in the form's resources; not used.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
