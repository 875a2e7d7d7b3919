''' <summary>
''' The program's default form instances, as its own code reaches them (Camset, AuxQuickStart, ...).
''' They belong to the program's thread, so use them inside OnProgram.
''' </summary>
Friend Module Program

    Friend ReadOnly Property Forms As Universal_Camset.My.MyProject.MyForms
        Get
            Return Universal_Camset.My.MyProject.Forms
        End Get
    End Property

End Module
