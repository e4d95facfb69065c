' Lets the user add or remove the IxraNix database password and write AES-encrypted copies of the
' files listed in its courrier table. The constructor's flag chooses the visible panel, and
' btLancer_Click reads that panel to pick the action. It then records the state in the ini file,
' reopens the databases and encrypts each listed file.
Imports Teleservices
Imports Teleservices.structures_publiques_generalesVB
Imports System.Runtime.InteropServices
Imports Teleservices.UpgradeSupport

Public Class FormSecuriserBase
    Public Sub New(crypter As Boolean, password As String)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        If crypter Then
            Me.tbCryptage.Visible = True
            Me.tbDecryptage.Visible = False
        Else
            Me.tbCryptage.Visible = False
            Me.tbDecryptage.Visible = True
        End If


    End Sub
    Public Sub removePassword(ByVal cheminBase As String)
        'retire le pwd sur la base cdb de IxraNix

        If IO.File.Exists(cheminBase & "2.mdb") Then
            IO.File.Delete(cheminBase & "2.mdb")
        End If
        ' The change is made on a copy named by appending 2.mdb to the full path, so base.mdb
        ' gives base.mdb2.mdb. Any earlier copy is deleted first so File.Copy does not fail on an
        ' existing target.
        IO.File.Copy(cheminBase, cheminBase & "2.mdb")

        Dim myDB As DAO.Database

        ' Opened exclusive and writable, as changing a Jet password requires.
        myDB = g_WS.OpenDatabase(cheminBase & "2.mdb", True, False)
        ' The password is copied to unmanaged ANSI memory only for this call and wiped in Finally.
        Dim ptrMdp As IntPtr = Marshal.SecureStringToGlobalAllocAnsi(MODUL_MP.mDeLaBase)
        Try
            ' Any failure is swallowed, so the copy can stay protected without the caller knowing.
            myDB.NewPassword(Marshal.PtrToStringAnsi(ptrMdp), "")
        Catch ex As Exception
        Finally
            Marshal.ZeroFreeGlobalAllocAnsi(ptrMdp)
        End Try
        myDB.Close()
    End Sub
    Public Sub addPassword(ByVal cheminBase As String)
        'ajoute le pwd sur la base cdb de IxraNix
        Dim myDB As DAO.Database

        If IO.File.Exists(cheminBase & "2.mdb") Then
            IO.File.Delete(cheminBase & "2.mdb")
        End If
        IO.File.Copy(cheminBase, cheminBase & "2.mdb")

        myDB = g_WS.OpenDatabase(cheminBase & "2.mdb", True, False)

        Dim ptrMdp As IntPtr = Marshal.SecureStringToGlobalAllocAnsi(MODUL_MP.mDeLaBase)
        Try
            myDB.NewPassword("", Marshal.PtrToStringAnsi(ptrMdp))
        Catch ex As Exception
            ' Unlike removal, a failure here closes the copy and is passed on to the caller.
            myDB.Close()
            Throw
        Finally
            Marshal.ZeroFreeGlobalAllocAnsi(ptrMdp)
        End Try
        myDB.Close()
    End Sub
    'Sub d'appel qu fermeture de l'interface.
    Private Sub btFermer_Click(sender As Object, e As EventArgs) Handles btFermer.Click
        Me.Close()
    End Sub

    Private Sub btLancer_Click(sender As Object, e As EventArgs) Handles btLancer.Click
        'lancement du cryptage
        Dim rs2 As DAO.Recordset = Nothing
        Try


            ' The databases are closed before the workspace is replaced, so the base is not held
            ' open while it is copied.
            fermer_les_bases_de_données()

            g_WS = getEngine().CreateWorkspace("MainWS", "admin", Nothing)

            g_WS.IsolateODBCTrans = True

            'ajout ou retrait du pwd sur la base cdb

            If Me.tbCryptage.Visible Then
                addPassword(varpathcdb)
            Else
                removePassword(varpathcdb)
            End If

            'ecriture dans le fichier.
            WritePrivateProfileString(appnameini, "securise", IIf(Me.tbCryptage.Visible, 1, 0), Filenameini)

            ouvrir_les_bases_de_données()

            rs2 = mydb.OpenRecordset("Select * from courrier")
            Dim ptrMdp As IntPtr = Marshal.SecureStringToGlobalAllocAnsi(MODUL_MP.mDeLaBase)
            Try
            While rs2.EOF = False
                ' A failure on one file is ignored and the loop moves to the next record.
                Try


                    Dim fr_s As New IO.FileStream(rs2.Fields("nomfichier").Value, IO.FileMode.Open)

                    Dim p_data_decrypter As Byte() = StreamUtil.GetBytesFromStream(fr_s)

                    fr_s.Close()


                    Dim lResultat As Byte() = CryptoUtil.EncryptDataFromPassword_Aes(p_data_decrypter, Marshal.PtrToStringAnsi(ptrMdp))

                    ' The source file stays in place. The encrypted bytes go to its name plus
                    ' .cry.
                    StreamUtil.ExporterDataDansFichier(lResultat, rs2.Fields("nomfichier").Value & ".cry")
                Catch ex As Exception

                End Try
                rs2.MoveNext()
            End While
            Finally
                Marshal.ZeroFreeGlobalAllocAnsi(ptrMdp)
            End Try
            rs2.Close()

        Catch ex2 As Exception
            If rs2 IsNot Nothing Then rs2.Close()
            MessageBox.Show(ex2.Message)
        End Try

    End Sub
End Class
