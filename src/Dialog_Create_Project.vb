''' <summary>
''' Dialog_Change_Project's fields plus the choice to build the project in the current workbook.
''' </summary>
Public Class Dialog_Create_Project
    Inherits Dialog_Change_Project

    Friend WithEvents DESCR_v_tek_knige As New System.Windows.Forms.CheckBox With {.Name = "DESCR_v_tek_knige", .Text = "В текущей книге", .AutoSize = True, .Location = New System.Drawing.Point(12, 250)}

    Public Sub New()
        MyBase.New()
        Me.Controls.Add(DESCR_v_tek_knige)
        Me.Text = "Создание проекта"
    End Sub
End Class
