Imports Belsara.ElTabelle1
Imports Belsara.ERM1
Imports Belsara.UserControlObjects
Imports Belsara.Windows1


Namespace ZALLALOR
Partial Public Class UnitOldPersonExclusive : Inherits UnitWorkPageFormBase

    ''' <summary>
    ''' Dim at class level makes this a private instance field, so each page starts at 0 and never
    ''' shares the value with another open page.
    ''' </summary>
    Dim _lastRank As Integer = 0


    ''' <summary>
    ''' Data-entry page for one unit's elderly accessibility criteria. The parameterless constructor
    ''' is what the Windows Forms designer calls to open the page, so it must keep existing even if
    ''' another constructor is added.
    ''' </summary>
    Public Sub New()

        ' Must remain the first statement, because Visual Basic accepts a base constructor call
        ' only there. UnitWorkPageFormBase is then fully constructed before this page's controls
        ' are created and added.
        MyBase.new()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub


End Class
End Namespace
