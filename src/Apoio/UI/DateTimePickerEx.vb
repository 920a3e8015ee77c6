Namespace Global.Apoio.UI

    ''' <summary>
    ''' O seletor de datas das telas (frmRelAdesaoConvenio); usa só o que o DateTimePicker já tem.
    ''' </summary>
    Public Class DateTimePickerEx
        Inherits DateTimePicker

    End Class

End Namespace
