''' <summary>
''' A form shown inside a tab of a parent window. mdCommonFunction.fnTextChanged_SQLInjection
''' titles its warnings with the parent window (ParentForm) when it has one.
''' </summary>
Public Class udoBaseTabForm
    Inherits System.Windows.Forms.Form

End Class
