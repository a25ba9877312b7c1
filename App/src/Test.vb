' Builds a sample entity with one company card and three sub-entities and makes it the current
' entity. It then binary-serializes that entity to a fixed file path, reporting start, any
' exception and finish in message boxes.
Imports System.IO

<Serializable()> _
Public Class Test


    Public Sub run()
        MessageBox.Show("Starting.")

        Try

            Dim SomeEntity As New Entity
            CurrentEntity = SomeEntity
            Dim Cmp As New Company

            Cmp.CardName = "Entity Name goes here"
            CurrentEntity.BusinessCardCollection.Add(Cmp)
            ' Reads the card back at index 0, so the company added above must be the collection's
            ' first item.
            SomeEntity.CardID = CType(CurrentEntity.BusinessCardCollection.Items(0), BusinessCard).ID

            Dim E1, E2, E3 As New Entity
            SomeEntity.SubEntities.Add(E1)
            SomeEntity.SubEntities.Add(E2)
            SomeEntity.SubEntities.Add(E3)

            Using FS As New FileStream("C:\Temp\This is the file.pwr", FileMode.Create)
            Dim BF As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            BF.Serialize(FS, CurrentEntity)
            FS.Close()
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try

        MessageBox.Show("Finished.")

    End Sub
End Class
