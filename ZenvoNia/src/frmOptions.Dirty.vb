' Stores the form's dirty flag in InternalDirty and enables the Apply button only while that flag
' is set.
Option Strict On
Option Explicit On

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Public Property Dirty() As Boolean
        Get
            Return InternalDirty
        End Get
        Set(ByVal value As Boolean)
            InternalDirty = value
            cmdApply.Enabled = Me.Dirty
            ' OK is enabled on every set, whether the flag is raised or cleared.
            cmdOK.Enabled = True
        End Set
    End Property

End Class
