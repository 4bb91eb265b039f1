' Declares delegate types for this dialog to set focus and assign a date.
Option Explicit On
Option Strict On
Imports System.Windows.Forms

Partial Public Class Frm_Dialog_Inyou
    Inherits Frm_Base_Dialog

    Delegate Sub SetFocusDelegate()

    '日付型を設定するときのだいぇげぇと
    Delegate Sub SetDtpValueDelegate(ByVal param As Date)


End Class
