Imports System.Runtime.CompilerServices

' Les tests démarrent la fenêtre principale par son instance par défaut (My.Forms).
<Assembly: InternalsVisibleTo("Collec.Tests")>
