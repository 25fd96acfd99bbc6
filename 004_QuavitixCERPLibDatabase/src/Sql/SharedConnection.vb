Imports System.Data.SqlClient
Imports Quavitix.CERP.LibSystem

Namespace Sql
    ''' <summary>
    ''' Wraps a connection and an optional transaction. The two external flags record what this
    ''' instance does not own. It only commits, rolls back, closes or disposes what it owns.
    ''' </summary>
    Public Class SharedConnection
        Implements IDisposable


#Region "Member"

#Region "Konstruktoren"
        Private m_connection As SqlConnection = Nothing
        Private m_transaction As SqlTransaction = Nothing
        Private m_isexternalconnection As Boolean = False
        Private m_isexternaltransaction As Boolean = False

        Private disposedValue As Boolean 'Dient zur Erkennung redundanter Aufrufe
#End Region

#End Region

#Region "Properties"
#Region "Öffentliche Properties"
        Public ReadOnly Property Connection() As SqlConnection
            Get
                Return m_connection
            End Get
        End Property
        Public ReadOnly Property Transaction() As SqlTransaction
            Get
                Return m_transaction
            End Get
        End Property

        Public ReadOnly Property IsExternalConnection() As Boolean
            Get
                Return m_isexternalconnection
            End Get
        End Property

        Public ReadOnly Property IsExternalTransaction() As Boolean
            Get
                Return m_isexternaltransaction
            End Get
        End Property
#End Region

#End Region

#Region "Konstrukoren"

#Region "Neue Connection und neue Transaktion anlegen"
        ''' <summary>
        ''' This instance owns both the connection opened here and any transaction started here.
        ''' </summary>
        Public Sub New(ByVal db As CERPSqlDatabase, Optional ByVal mode As CERPSqlDatabase.ConnectionModes = CERPSqlDatabase.ConnectionModes.Standard, Optional ByVal createTransaction As Boolean = False)
            m_connection = db.OpenConnection(mode)
            If createTransaction Then m_transaction = m_connection.BeginTransaction
        End Sub

        ''' <summary>
        ''' A transaction begun here is owned even though the connection is external, so Commit and
        ''' Rollback work on it. BeginTransaction needs the connection to be open already.
        ''' </summary>
        Public Sub New(ByVal externalconnection As SqlConnection, Optional ByVal createTransaction As Boolean = False)
            If externalconnection Is Nothing Then Throw New InvalidOperationException("Eine gültige Connection muss übergeben werden")

            m_connection = externalconnection
            m_isexternalconnection = True
            If createTransaction Then m_transaction = m_connection.BeginTransaction
        End Sub

        ' Überladen mit extern übergebenem Transaktionsobjekt
        Public Sub New(ByVal externalconnection As SqlConnection, ByVal externaltransaction As SqlTransaction, Optional ByVal db As CERPSqlDatabase = Nothing, Optional ByVal mode As CERPSqlDatabase.ConnectionModes = CERPSqlDatabase.ConnectionModes.Standard, Optional ByVal createTransaction As Boolean = False)
            ' When a connection is given, db and mode are ignored. db is only needed when no
            ' connection is passed.
            If externalconnection IsNot Nothing Then
                m_connection = externalconnection
                m_isexternalconnection = True

                ' Transaktion übernehmen oder falls wenn kein SqlTransaction-Objekt 
                ' übergeben wurde, competent für die Transaktion werden, falls Transaktion 
                ' mit CreateTransaction gefordert wird.
                If externaltransaction IsNot Nothing Then
                    m_transaction = externaltransaction
                    m_isexternaltransaction = True
                Else
                    ' Without an external transaction, a transaction begun here is owned by this
                    ' instance.
                    If createTransaction Then m_transaction = m_connection.BeginTransaction
                End If
            Else
                ' Connection anlegen, wenn keine gegeben wurde (und damit News() competent für
                ' die Connection wird) und auch competent für die Transaktion ist, falls Transaktion
                ' angefordert wird.
                If db Is Nothing Then Throw New InvalidOperationException("Es wurde keine gültige Connection übergeben und auch kein Datenbankobjekt, um eine Connection zu erstellen.")
                m_connection = db.OpenConnection(mode)
                If createTransaction Then m_transaction = m_connection.BeginTransaction
            End If
        End Sub

        ' Überladen mit extern übermittelter shared Connection
        ' (Nützlich für crossdatabase transactions)
        Public Sub New(ByVal sc As SharedConnection, ByVal db As CERPSqlDatabase, Optional ByVal mode As CERPSqlDatabase.ConnectionModes = CERPSqlDatabase.ConnectionModes.Standard, Optional ByVal createTransaction As Boolean = False)
            ' When sc is passed, db and mode are unused, and both instances share one
            ' SqlConnection.
            If sc IsNot Nothing Then
                ' Connectionobjekt aus vorhandener shared connection übernehmen
                m_connection = sc.Connection
                m_isexternalconnection = True

                ' Transaktionsobjekt aus vorhandener shared connection 
                ' übernehmen oder falls kein Transaktionsobjekt 
                ' vorhanden ist, competent für die Transaktion werden, falls Transaktion 
                ' mit CreateTransaction gefordert wird.
                If sc.Transaction IsNot Nothing Then
                    ' This is the same transaction object, so committing it is left to sc. Commit
                    ' and Rollback on this instance throw.
                    m_transaction = sc.Transaction
                    m_isexternaltransaction = True
                Else
                    If createTransaction Then m_transaction = m_connection.BeginTransaction
                End If
            Else
                ' Connection und ggf.Transaktion aus Datenbankobjekt anlegen -
                ' somit ist diese SharedConnection competent für die generierten 
                ' Connection und Transaktion, wenn ein Datenbankobjekt übergeben wurde
                m_connection = db.OpenConnection(mode)
                If createTransaction Then m_transaction = m_connection.BeginTransaction
            End If
        End Sub

#End Region
#End Region

#Region "Destruktoren"

        Public Sub Close()
            If Not m_connection Is Nothing Then
                If Not m_isexternalconnection Then
                    ' An already closed connection is skipped. SqlTransaction.Connection becomes
                    ' Nothing after a commit or rollback, so only a still pending owned
                    ' transaction is rolled back before the close.
                    If m_connection.State <> ConnectionState.Closed Then
                        ' Sofern noch competente Transaktion offen ist, rollen wir diese zurück (entgültiger Close)
                        If m_transaction IsNot Nothing AndAlso m_transaction.Connection IsNot Nothing AndAlso Not m_isexternaltransaction Then m_transaction.Rollback()
                        m_connection.Close()
                    End If
                Else
                    ' Close on an external connection always throws, even if that connection is
                    ' already closed. Dispose leaves it alone instead.
                    Throw New InvalidOperationException("Eine extern übergebene Connection kann nicht explizit in dieser ShareeConnection geschlossen werden")
                End If
            End If
        End Sub

#End Region

#Region "Transaktionsroutinen"

#Region "Commit ausführen"
        Public Sub Commit()
            ' Transaktion committen (aber nur, wenn Connection unter competenz von diesem SharedConnection-Objekt liegt)
            ' (Ein expliziter Commit ist immer competent. oder es exception!)
            If m_transaction Is Nothing Then Throw New InvalidOperationException("Es ist keine Transaktion aktiv")

            If Not m_isexternaltransaction Then
                m_transaction.Commit()
            Else
                Throw New InvalidOperationException("Für eine extern übergebene Transaktion kann in dieser SharedConnection kein COMMIT ausgeführt werden")
            End If
        End Sub

        ''' <summary>
        ''' For code that may run alone or inside a caller's transaction. With an external
        ''' transaction nothing happens and the owner decides. It still throws when no transaction
        ''' exists.
        ''' </summary>
        Public Sub CommitIfNotExternal()
            ' Transaktion committen (aber nur, wenn Connection unter Competenz von diesem SharedConnection-Objekt liegt)
            If m_transaction Is Nothing Then Throw New InvalidOperationException("Es ist keine Transaktion aktiv")

            If Not m_isexternaltransaction Then
                m_transaction.Commit()
            End If
        End Sub
#End Region

#Region "Rollback ausführen"
        Public Sub Rollback()
            ' Transaktion rollbacken (aber nur, wenn Connection unter competenz von diesem SharedConnection-Objekt liegt)
            ' (Ein expliziter Rollback ist immer competent. oder es exception!)
            If m_transaction Is Nothing Then Throw New InvalidOperationException("Es ist keine Transaktion aktiv")

            If Not m_isexternaltransaction Then
                m_transaction.Rollback()
            Else
                Throw New InvalidOperationException("Für eine extern übergebene Transaktion kann in dieser SharedConnection kein ROLLBACK ausgeführt werden")
            End If
        End Sub

        ''' <summary>
        ''' Same rule as CommitIfNotExternal: an external transaction is left for its owner to roll
        ''' back.
        ''' </summary>
        Public Sub RollbackIfNotExternal()
            ' Transaktion rollbacken (aber nur, wenn Connection unter competenz von diesem SharedConnection-Objekt liegt)
            If m_transaction Is Nothing Then Throw New InvalidOperationException("Es ist keine Transaktion aktiv")

            If Not m_isexternaltransaction Then
                m_transaction.Rollback()
            End If
        End Sub
#End Region

#End Region

#Region "IDisposable-Routinen"
        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    ' Only an owned connection is closed and disposed. A transaction this instance
                    ' began on an external connection is still disposed here.
                    If (Not m_connection Is Nothing) AndAlso (Not m_isexternalconnection) Then
                        ' dispose ausgeführt mit competenz? - die competente SharedConnection räumt hinter sich auf
                        If (Not m_transaction Is Nothing) AndAlso (Not m_isexternaltransaction) Then m_transaction.Dispose()
                        ' The owned transaction was disposed first, which rolls back any
                        ' uncommitted work before the close.
                        If m_connection.State <> ConnectionState.Closed Then m_connection.Close()
                        m_connection.Dispose()
                    Else
                        ' Wenn nicht/extern geöffnet/extern übergebene Connection, dann nur eine eigene Transaktion freigeben
                        If (Not m_transaction Is Nothing) AndAlso (Not m_isexternaltransaction) Then m_transaction.Dispose()
                    End If
                End If
            End If

            ' This is also set when disposing is False, so any later call does nothing.
            Me.disposedValue = True
        End Sub


#Region " IDisposable Support "
        ''' <summary>
        ''' There is no finalizer, so disposing is always True.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Ändern Sie diesen Code nicht. Fügen Sie oben in Dispose(ByVal disposing As Boolean) Bereinigungscode ein.
            Dispose(True)
        End Sub
#End Region

#End Region

    End Class
End Namespace
