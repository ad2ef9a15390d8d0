' Stand-in for Chilkat (ChilkatDotNet2). The program imports the namespaces Chilkat and
' ChilkatDotNet2 in a few files but uses none of their types, so nothing of Chilkat is needed
' and this project holds no type; it stays so that a type the program comes to use has a place.
