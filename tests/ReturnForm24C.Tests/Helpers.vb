Imports System.Reflection
Imports ReturnForm24C

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user does: handlers are invoked as their controls would invoke
''' them, and message boxes are answered and their texts kept.
''' </summary>
Module Helpers

    ''' <summary>Copies a workbook (by default the sample) into a new folder, under its own file name, and returns its path.</summary>
    Function CopySample(Optional ByVal Source As String = "ReturnForm24C.xls") As String
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "rf24c-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Dir)
        Dim Book As String = Path.Combine(Dir, Path.GetFileName(Source))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Source), Book)
        Return Book
    End Function

    ''' <summary>Opens the main window with the workbook chosen, as LinkLabel1 leaves it.</summary>
    Function OpenMenu(Optional ByVal Book As String = Nothing) As MenuPage
        Dim Menu As New MenuPage
        Menu.Show()
        If Book IsNot Nothing Then
            Menu.OpenFileDialog1.FileName = Book
            Menu.TextBox1.Text = Book
            Validate.DIRName = Path.GetDirectoryName(Book)
        End If
        Return Menu
    End Function

    ''' <summary>Clicks each sheet's "Validate and Create ZIP" link, the main form first.</summary>
    Sub ValidateEverySheet(ByVal Menu As MenuPage)
        For Each Link As String In {"lnkMainform", "lnkDtlPur", "lnkDtlPurUnReg", "lnkTaxAcBook", "lnkTaxNAcBook", "lnkCompTax", "lnkTaxBank", "lnkTaxVoucher", "lnkTaxAtSource", "lnkAnnexureC1", "lnkAnnexureC2", "lnkAnnexureC3ITC", "lnkAnnexureC3RITC"}
            Click(Menu, Link & "_LinkClicked")
        Next
    End Sub

    ''' <summary>Runs the named event handler of a form, as a click on its control does.</summary>
    Sub Click(ByVal Target As Object, ByVal Handler As String)
        Dim Method As MethodInfo = Target.GetType().GetMethod(Handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            Method.Invoke(Target, New Object() {Target, Nothing})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>Runs Action, closing every message box it shows, and returns their texts.</summary>
    Function Messages(ByVal Action As Action) As List(Of String)
        Dim Texts As New List(Of String)
        Dim Closer As New Timer With {.Interval = 50}
        AddHandler Closer.Tick, Sub()
                                    For Each Box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(F) F.GetType().Name = "MessageBoxForm").ToList()
                                        Texts.Add(Box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Box))
                                        Box.Close()
                                    Next
                                End Sub
        Closer.Start()
        Try
            Action()
        Finally
            Closer.Stop()
        End Try
        Return Texts
    End Function

End Module
