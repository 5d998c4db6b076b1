'
'  Linea del piano (segmento, polilinea) che un elemento di disegno puo' intersecare
'
Public Interface IG2dLinea
End Interface
