Option Strict On
Module MainModule

    Sub Main()
        'Add this code to throw an exception handler to trap uncaught application exceptions
        Dim myApplicationExceptionHandler As New ThreadExceptionHandler()
        ' The handler is attached before Application.Run so exceptions raised on the UI thread
        ' during the message loop reach it.
        AddHandler Application.ThreadException, AddressOf myApplicationExceptionHandler.Application_ThreadException

        Application.Run(New MainForm())
    End Sub

End Module
